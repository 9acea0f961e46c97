<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RiepilogoAppSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RiepilogoAppSetting))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.grandezzaGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.altezzaText = New System.Windows.Forms.TextBox()
        Me.altezzaLabel = New System.Windows.Forms.Label()
        Me.larghezzaText = New System.Windows.Forms.TextBox()
        Me.larghezzaLabel = New System.Windows.Forms.Label()
        Me.grandezzaCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.memoRadioButton = New System.Windows.Forms.RadioButton()
        Me.completaRadioButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.grandezzaGroupBox.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(410, 183)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.LavenderBlush
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(4, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(400, 14)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Il numero consigliato di caratteri per gli SMS è 160, superato questo limite verr" &
    "anno inviati 2 SMS."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(313, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "0/1500"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(219, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Intestazione messaggio sms ed email:"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(6, 32)
        Me.TextBox1.MaxLength = 1500
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(398, 104)
        Me.TextBox1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(253, 517)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(169, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Salva modifiche"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.LavenderBlush
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(15, 276)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(396, 39)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.LavenderBlush
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 198)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(410, 121)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "I campi [Nome] [Cognome] [Nome centro] verranno sostituiti con i dati presenti nel" &
    "l'archivio." & vbCrLf & "ES.: " & vbCrLf & "[Nome] = Mario" & vbCrLf & "[Cognome] = Rossi" & vbCrLf & "[Nome centro] = Centro Benessere" &
    " Esempio"
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AnnullaButton.BackColor = System.Drawing.SystemColors.Control
        Me.AnnullaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnullaButton.Image = CType(resources.GetObject("AnnullaButton.Image"), System.Drawing.Image)
        Me.AnnullaButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AnnullaButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AnnullaButton.Location = New System.Drawing.Point(12, 517)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(169, 23)
        Me.AnnullaButton.TabIndex = 20
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'grandezzaGroupBox
        '
        Me.grandezzaGroupBox.Controls.Add(Me.Label5)
        Me.grandezzaGroupBox.Controls.Add(Me.Label2)
        Me.grandezzaGroupBox.Controls.Add(Me.altezzaText)
        Me.grandezzaGroupBox.Controls.Add(Me.altezzaLabel)
        Me.grandezzaGroupBox.Controls.Add(Me.larghezzaText)
        Me.grandezzaGroupBox.Controls.Add(Me.larghezzaLabel)
        Me.grandezzaGroupBox.Enabled = False
        Me.grandezzaGroupBox.Location = New System.Drawing.Point(12, 327)
        Me.grandezzaGroupBox.Name = "grandezzaGroupBox"
        Me.grandezzaGroupBox.Size = New System.Drawing.Size(410, 57)
        Me.grandezzaGroupBox.TabIndex = 21
        Me.grandezzaGroupBox.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(280, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "mm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(136, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "mm"
        '
        'altezzaText
        '
        Me.altezzaText.Location = New System.Drawing.Point(215, 26)
        Me.altezzaText.Name = "altezzaText"
        Me.altezzaText.Size = New System.Drawing.Size(59, 20)
        Me.altezzaText.TabIndex = 3
        '
        'altezzaLabel
        '
        Me.altezzaLabel.AutoSize = True
        Me.altezzaLabel.Location = New System.Drawing.Point(165, 29)
        Me.altezzaLabel.Name = "altezzaLabel"
        Me.altezzaLabel.Size = New System.Drawing.Size(44, 13)
        Me.altezzaLabel.TabIndex = 2
        Me.altezzaLabel.Text = "Altezza:"
        '
        'larghezzaText
        '
        Me.larghezzaText.Location = New System.Drawing.Point(71, 26)
        Me.larghezzaText.Name = "larghezzaText"
        Me.larghezzaText.Size = New System.Drawing.Size(59, 20)
        Me.larghezzaText.TabIndex = 1
        '
        'larghezzaLabel
        '
        Me.larghezzaLabel.AutoSize = True
        Me.larghezzaLabel.Location = New System.Drawing.Point(6, 29)
        Me.larghezzaLabel.Name = "larghezzaLabel"
        Me.larghezzaLabel.Size = New System.Drawing.Size(59, 13)
        Me.larghezzaLabel.TabIndex = 0
        Me.larghezzaLabel.Text = "Larghezza:"
        '
        'grandezzaCheck
        '
        Me.grandezzaCheck.AutoSize = True
        Me.grandezzaCheck.Location = New System.Drawing.Point(20, 327)
        Me.grandezzaCheck.Name = "grandezzaCheck"
        Me.grandezzaCheck.Size = New System.Drawing.Size(185, 17)
        Me.grandezzaCheck.TabIndex = 22
        Me.grandezzaCheck.Text = "Grandezza pagina personalizzata:"
        Me.grandezzaCheck.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 390)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(410, 55)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(94, 23)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(36, 20)
        Me.NumericUpDown1.TabIndex = 2
        Me.NumericUpDown1.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Grandezza font:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.completaRadioButton)
        Me.GroupBox3.Controls.Add(Me.memoRadioButton)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 451)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(410, 60)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Tipo stampa:"
        '
        'memoRadioButton
        '
        Me.memoRadioButton.AutoSize = True
        Me.memoRadioButton.Checked = True
        Me.memoRadioButton.Location = New System.Drawing.Point(80, 26)
        Me.memoRadioButton.Name = "memoRadioButton"
        Me.memoRadioButton.Size = New System.Drawing.Size(54, 17)
        Me.memoRadioButton.TabIndex = 1
        Me.memoRadioButton.TabStop = True
        Me.memoRadioButton.Text = "Memo"
        Me.memoRadioButton.UseVisualStyleBackColor = True
        '
        'completaRadioButton
        '
        Me.completaRadioButton.AutoSize = True
        Me.completaRadioButton.Location = New System.Drawing.Point(140, 26)
        Me.completaRadioButton.Name = "completaRadioButton"
        Me.completaRadioButton.Size = New System.Drawing.Size(69, 17)
        Me.completaRadioButton.TabIndex = 2
        Me.completaRadioButton.Text = "Completa"
        Me.completaRadioButton.UseVisualStyleBackColor = True
        '
        'RiepilogoAppSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(434, 552)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grandezzaCheck)
        Me.Controls.Add(Me.grandezzaGroupBox)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "RiepilogoAppSetting"
        Me.Text = "Impostazioni stampa riepilogo appuntamenti"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grandezzaGroupBox.ResumeLayout(False)
        Me.grandezzaGroupBox.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents grandezzaGroupBox As GroupBox
    Friend WithEvents altezzaText As TextBox
    Friend WithEvents altezzaLabel As Label
    Friend WithEvents larghezzaText As TextBox
    Friend WithEvents larghezzaLabel As Label
    Friend WithEvents grandezzaCheck As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents completaRadioButton As RadioButton
    Friend WithEvents memoRadioButton As RadioButton
    Friend WithEvents Label8 As Label
End Class
