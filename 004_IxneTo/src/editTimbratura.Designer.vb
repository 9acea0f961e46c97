<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class editTimbratura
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(editTimbratura))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dataDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.uscitaDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.ingressoDateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.saveButton = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dataDateTimePicker)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.uscitaDateTimePicker)
        Me.GroupBox1.Controls.Add(Me.ingressoDateTimePicker)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(272, 149)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Orari timbratura:"
        '
        'dataDateTimePicker
        '
        Me.dataDateTimePicker.Location = New System.Drawing.Point(84, 43)
        Me.dataDateTimePicker.Name = "dataDateTimePicker"
        Me.dataDateTimePicker.Size = New System.Drawing.Size(161, 20)
        Me.dataDateTimePicker.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Data:"
        '
        'uscitaDateTimePicker
        '
        Me.uscitaDateTimePicker.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.uscitaDateTimePicker.CustomFormat = "HH:mm"
        Me.uscitaDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.uscitaDateTimePicker.Location = New System.Drawing.Point(84, 95)
        Me.uscitaDateTimePicker.Name = "uscitaDateTimePicker"
        Me.uscitaDateTimePicker.ShowCheckBox = True
        Me.uscitaDateTimePicker.ShowUpDown = True
        Me.uscitaDateTimePicker.Size = New System.Drawing.Size(69, 20)
        Me.uscitaDateTimePicker.TabIndex = 3
        '
        'ingressoDateTimePicker
        '
        Me.ingressoDateTimePicker.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ingressoDateTimePicker.CustomFormat = "HH:mm"
        Me.ingressoDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ingressoDateTimePicker.Location = New System.Drawing.Point(84, 69)
        Me.ingressoDateTimePicker.Name = "ingressoDateTimePicker"
        Me.ingressoDateTimePicker.ShowUpDown = True
        Me.ingressoDateTimePicker.Size = New System.Drawing.Size(69, 20)
        Me.ingressoDateTimePicker.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Uscita:"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ingresso:"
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
        Me.AnnullaButton.Location = New System.Drawing.Point(12, 176)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(120, 23)
        Me.AnnullaButton.TabIndex = 36
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'saveButton
        '
        Me.saveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.saveButton.BackColor = System.Drawing.Color.SteelBlue
        Me.saveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.ForeColor = System.Drawing.Color.White
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(164, 176)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(120, 23)
        Me.saveButton.TabIndex = 35
        Me.saveButton.Text = "Salva"
        Me.saveButton.UseVisualStyleBackColor = False
        '
        'editTimbratura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 211)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.saveButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "editTimbratura"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica timbratura"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents uscitaDateTimePicker As DateTimePicker
    Friend WithEvents ingressoDateTimePicker As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents saveButton As Button
    Friend WithEvents dataDateTimePicker As DateTimePicker
    Friend WithEvents Label3 As Label
End Class
