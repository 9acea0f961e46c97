<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModificaCentro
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
    'Può essere modificato in Progettazione Windows Form.  
    'Non modificarlo nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModificaCentro))
        Me.SalvaButton = New System.Windows.Forms.Button()
        Me.CittàText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ProvinciaText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IndirizzoText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CodiceText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EmailText = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Telefono2Text = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TelefonoText = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CivicoText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CAPText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'SalvaButton
        '
        Me.SalvaButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SalvaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.SalvaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalvaButton.ForeColor = System.Drawing.Color.White
        Me.SalvaButton.Image = CType(resources.GetObject("SalvaButton.Image"), System.Drawing.Image)
        Me.SalvaButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SalvaButton.Location = New System.Drawing.Point(8, 263)
        Me.SalvaButton.Name = "SalvaButton"
        Me.SalvaButton.Size = New System.Drawing.Size(267, 23)
        Me.SalvaButton.TabIndex = 17
        Me.SalvaButton.Text = "Salva"
        Me.SalvaButton.UseVisualStyleBackColor = False
        '
        'CittàText
        '
        Me.CittàText.Location = New System.Drawing.Point(96, 106)
        Me.CittàText.Name = "CittàText"
        Me.CittàText.Size = New System.Drawing.Size(177, 20)
        Me.CittàText.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Città :"
        '
        'ProvinciaText
        '
        Me.ProvinciaText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ProvinciaText.Location = New System.Drawing.Point(96, 74)
        Me.ProvinciaText.MaxLength = 2
        Me.ProvinciaText.Name = "ProvinciaText"
        Me.ProvinciaText.Size = New System.Drawing.Size(40, 20)
        Me.ProvinciaText.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Provincia :"
        '
        'IndirizzoText
        '
        Me.IndirizzoText.Location = New System.Drawing.Point(96, 42)
        Me.IndirizzoText.Name = "IndirizzoText"
        Me.IndirizzoText.Size = New System.Drawing.Size(177, 20)
        Me.IndirizzoText.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Indirizzo :"
        '
        'CodiceText
        '
        Me.CodiceText.Location = New System.Drawing.Point(96, 10)
        Me.CodiceText.Name = "CodiceText"
        Me.CodiceText.Size = New System.Drawing.Size(177, 20)
        Me.CodiceText.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Codice :"
        '
        'EmailText
        '
        Me.EmailText.Location = New System.Drawing.Point(96, 232)
        Me.EmailText.Name = "EmailText"
        Me.EmailText.Size = New System.Drawing.Size(176, 20)
        Me.EmailText.TabIndex = 28
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Email :"
        '
        'Telefono2Text
        '
        Me.Telefono2Text.Location = New System.Drawing.Point(96, 200)
        Me.Telefono2Text.Name = "Telefono2Text"
        Me.Telefono2Text.Size = New System.Drawing.Size(176, 20)
        Me.Telefono2Text.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 200)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Telefono (2) :"
        '
        'TelefonoText
        '
        Me.TelefonoText.Location = New System.Drawing.Point(96, 168)
        Me.TelefonoText.Name = "TelefonoText"
        Me.TelefonoText.Size = New System.Drawing.Size(176, 20)
        Me.TelefonoText.TabIndex = 24
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Telefono :"
        '
        'CivicoText
        '
        Me.CivicoText.Location = New System.Drawing.Point(200, 136)
        Me.CivicoText.Name = "CivicoText"
        Me.CivicoText.Size = New System.Drawing.Size(72, 20)
        Me.CivicoText.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(144, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Civico :"
        '
        'CAPText
        '
        Me.CAPText.Location = New System.Drawing.Point(96, 136)
        Me.CAPText.MaxLength = 5
        Me.CAPText.Name = "CAPText"
        Me.CAPText.Size = New System.Drawing.Size(40, 20)
        Me.CAPText.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "CAP :"
        '
        'ModificaCentro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(284, 295)
        Me.Controls.Add(Me.EmailText)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Telefono2Text)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TelefonoText)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CivicoText)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CAPText)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.SalvaButton)
        Me.Controls.Add(Me.CittàText)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ProvinciaText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.IndirizzoText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CodiceText)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ModificaCentro"
        Me.Text = "Modifica Centro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SalvaButton As Windows.Forms.Button
    Friend WithEvents CittàText As Windows.Forms.TextBox
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents ProvinciaText As Windows.Forms.TextBox
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents IndirizzoText As Windows.Forms.TextBox
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents CodiceText As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents EmailText As Windows.Forms.TextBox
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents Telefono2Text As Windows.Forms.TextBox
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents TelefonoText As Windows.Forms.TextBox
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents CivicoText As Windows.Forms.TextBox
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents CAPText As Windows.Forms.TextBox
    Friend WithEvents Label5 As Windows.Forms.Label
End Class
