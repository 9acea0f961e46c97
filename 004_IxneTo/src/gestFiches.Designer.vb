<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class gestFiches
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.NuovaButton = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.stampaOpCheckBox = New System.Windows.Forms.CheckBox()
        Me.ElementiButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(12, 12)
        Me.ComboBox1.Size = New System.Drawing.Size(160, 21)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"Fiches aperte", "Tutte le fiches"})
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(185, 15)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Del giorno:"
        Me.Label1.Name = "Label1"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(250, 12)
        Me.DateTimePicker1.Size = New System.Drawing.Size(120, 20)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.ShowCheckBox = True
        Me.DateTimePicker1.Checked = False
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.TabIndex = 1
        '
        'NuovaButton
        '
        Me.NuovaButton.Location = New System.Drawing.Point(520, 10)
        Me.NuovaButton.Size = New System.Drawing.Size(160, 25)
        Me.NuovaButton.Text = "Nuova fiche"
        Me.NuovaButton.Name = "NuovaButton"
        Me.NuovaButton.TabIndex = 2
        Me.NuovaButton.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42)
        Me.DataGridView1.Size = New System.Drawing.Size(668, 340)
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 3
        '
        'stampaOpCheckBox
        '
        Me.stampaOpCheckBox.Location = New System.Drawing.Point(12, 395)
        Me.stampaOpCheckBox.AutoSize = True
        Me.stampaOpCheckBox.AutoCheck = True
        Me.stampaOpCheckBox.Text = "Stampa l'operatore sulle fiches"
        Me.stampaOpCheckBox.Name = "stampaOpCheckBox"
        Me.stampaOpCheckBox.TabIndex = 4
        Me.stampaOpCheckBox.UseVisualStyleBackColor = True
        '
        'ElementiButton
        '
        Me.ElementiButton.Location = New System.Drawing.Point(250, 390)
        Me.ElementiButton.Size = New System.Drawing.Size(160, 25)
        Me.ElementiButton.Text = "Elementi predefiniti"
        Me.ElementiButton.Name = "ElementiButton"
        Me.ElementiButton.TabIndex = 5
        Me.ElementiButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(580, 390)
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.TabIndex = 6
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'gestFiches
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 426)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.NuovaButton)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.stampaOpCheckBox)
        Me.Controls.Add(Me.ElementiButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "gestFiches"
        Me.Text = "Gestione fiches"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents NuovaButton As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents stampaOpCheckBox As CheckBox
    Friend WithEvents ElementiButton As Button
    Friend WithEvents AnnullaButton As Button
End Class
