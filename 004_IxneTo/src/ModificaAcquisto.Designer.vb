<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModificaAcquisto
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TotaleLabel = New System.Windows.Forms.Label()
        Me.VersatoLabel = New System.Windows.Forms.Label()
        Me.DaversareLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImportoText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PagamentoCombo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nRicevutaText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NoteText = New System.Windows.Forms.TextBox()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Acquisto"
        '
        'TextBox1
        '
        Me.TextBox1.Multiline = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Location = New System.Drawing.Point(12, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(400, 90)
        Me.TextBox1.TabIndex = 1
        '
        'TotaleLabel
        '
        Me.TotaleLabel.AutoSize = True
        Me.TotaleLabel.Location = New System.Drawing.Point(12, 125)
        Me.TotaleLabel.Name = "TotaleLabel"
        Me.TotaleLabel.TabIndex = 2
        '
        'VersatoLabel
        '
        Me.VersatoLabel.AutoSize = True
        Me.VersatoLabel.Location = New System.Drawing.Point(12, 145)
        Me.VersatoLabel.Name = "VersatoLabel"
        Me.VersatoLabel.TabIndex = 3
        '
        'DaversareLabel
        '
        Me.DaversareLabel.AutoSize = True
        Me.DaversareLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DaversareLabel.Location = New System.Drawing.Point(12, 165)
        Me.DaversareLabel.Name = "DaversareLabel"
        Me.DaversareLabel.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Importo"
        '
        'ImportoText
        '
        Me.ImportoText.Location = New System.Drawing.Point(110, 193)
        Me.ImportoText.Name = "ImportoText"
        Me.ImportoText.Size = New System.Drawing.Size(100, 20)
        Me.ImportoText.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 223)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Pagamento"
        '
        'PagamentoCombo
        '
        Me.PagamentoCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PagamentoCombo.Location = New System.Drawing.Point(110, 220)
        Me.PagamentoCombo.Name = "PagamentoCombo"
        Me.PagamentoCombo.Size = New System.Drawing.Size(150, 21)
        Me.PagamentoCombo.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 251)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Data"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(110, 247)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 277)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "N° ricevuta"
        '
        'nRicevutaText
        '
        Me.nRicevutaText.Location = New System.Drawing.Point(110, 274)
        Me.nRicevutaText.Name = "nRicevutaText"
        Me.nRicevutaText.Size = New System.Drawing.Size(100, 20)
        Me.nRicevutaText.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 303)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Note"
        '
        'NoteText
        '
        Me.NoteText.Multiline = True
        Me.NoteText.Location = New System.Drawing.Point(110, 300)
        Me.NoteText.Name = "NoteText"
        Me.NoteText.Size = New System.Drawing.Size(302, 50)
        Me.NoteText.TabIndex = 14
        '
        'AnnullaButton
        '
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Location = New System.Drawing.Point(176, 362)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(90, 28)
        Me.AnnullaButton.TabIndex = 15
        Me.AnnullaButton.Text = "Annulla"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(272, 362)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 28)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Registra pagamento"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ModificaAcquisto
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(424, 402)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.NoteText)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nRicevutaText)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PagamentoCombo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ImportoText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DaversareLabel)
        Me.Controls.Add(Me.VersatoLabel)
        Me.Controls.Add(Me.TotaleLabel)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ModificaAcquisto"
        Me.Text = "Pagamento acquisto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TotaleLabel As Label
    Friend WithEvents VersatoLabel As Label
    Friend WithEvents DaversareLabel As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ImportoText As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents PagamentoCombo As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label5 As Label
    Friend WithEvents nRicevutaText As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents NoteText As TextBox
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents Button1 As Button
End Class
