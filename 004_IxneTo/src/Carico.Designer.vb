<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Carico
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
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.GiacenzaLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.QuantitaNumeric = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PrezzoNumeric = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DDTText = New System.Windows.Forms.TextBox()
        Me.MovimentiButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.QuantitaNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrezzoNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Prodotto"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(120, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(280, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'GiacenzaLabel
        '
        Me.GiacenzaLabel.AutoSize = True
        Me.GiacenzaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GiacenzaLabel.Location = New System.Drawing.Point(120, 40)
        Me.GiacenzaLabel.Name = "GiacenzaLabel"
        Me.GiacenzaLabel.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Data"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(120, 65)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Quantità"
        '
        'QuantitaNumeric
        '
        Me.QuantitaNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.QuantitaNumeric.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.QuantitaNumeric.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.QuantitaNumeric.Location = New System.Drawing.Point(120, 93)
        Me.QuantitaNumeric.Name = "QuantitaNumeric"
        Me.QuantitaNumeric.Size = New System.Drawing.Size(80, 20)
        Me.QuantitaNumeric.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Prezzo di acquisto"
        '
        'PrezzoNumeric
        '
        Me.PrezzoNumeric.DecimalPlaces = 2
        Me.PrezzoNumeric.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.PrezzoNumeric.Location = New System.Drawing.Point(120, 121)
        Me.PrezzoNumeric.Name = "PrezzoNumeric"
        Me.PrezzoNumeric.Size = New System.Drawing.Size(100, 20)
        Me.PrezzoNumeric.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "DDT"
        '
        'DDTText
        '
        Me.DDTText.Location = New System.Drawing.Point(120, 149)
        Me.DDTText.Name = "DDTText"
        Me.DDTText.Size = New System.Drawing.Size(280, 20)
        Me.DDTText.TabIndex = 10
        '
        'MovimentiButton
        '
        Me.MovimentiButton.BackColor = System.Drawing.Color.SteelBlue
        Me.MovimentiButton.ForeColor = System.Drawing.Color.White
        Me.MovimentiButton.Location = New System.Drawing.Point(12, 255)
        Me.MovimentiButton.Name = "MovimentiButton"
        Me.MovimentiButton.Size = New System.Drawing.Size(140, 28)
        Me.MovimentiButton.TabIndex = 11
        Me.MovimentiButton.Text = "Movimenti magazzino"
        Me.MovimentiButton.UseVisualStyleBackColor = False
        '
        'AnnullaButton
        '
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Location = New System.Drawing.Point(214, 255)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(90, 28)
        Me.AnnullaButton.TabIndex = 12
        Me.AnnullaButton.Text = "Annulla"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(310, 255)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 28)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Carica"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Carico
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.MovimentiButton)
        Me.Controls.Add(Me.DDTText)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PrezzoNumeric)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.QuantitaNumeric)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GiacenzaLabel)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Carico"
        Me.Text = "Carico magazzino"
        CType(Me.QuantitaNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrezzoNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents GiacenzaLabel As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents QuantitaNumeric As NumericUpDown
    Friend WithEvents Label4 As Label
    Friend WithEvents PrezzoNumeric As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents DDTText As TextBox
    Friend WithEvents MovimentiButton As Button
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents Button1 As Button
End Class
