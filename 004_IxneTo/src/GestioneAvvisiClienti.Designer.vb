<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GestioneAvvisiClienti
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
        Me.AggiungiButton = New System.Windows.Forms.Button()
        Me.GiornataButton = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(12, 12)
        Me.ComboBox1.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"Avvisi da gestire", "Tutti gli avvisi"})
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabIndex = 0
        '
        'AggiungiButton
        '
        Me.AggiungiButton.Location = New System.Drawing.Point(560, 10)
        Me.AggiungiButton.Size = New System.Drawing.Size(160, 25)
        Me.AggiungiButton.Text = "Nuovo avviso"
        Me.AggiungiButton.Name = "AggiungiButton"
        Me.AggiungiButton.TabIndex = 1
        Me.AggiungiButton.UseVisualStyleBackColor = True
        '
        'GiornataButton
        '
        Me.GiornataButton.Location = New System.Drawing.Point(726, 10)
        Me.GiornataButton.Size = New System.Drawing.Size(160, 25)
        Me.GiornataButton.Text = "Nuovo avviso per la giornata"
        Me.GiornataButton.Name = "GiornataButton"
        Me.GiornataButton.TabIndex = 2
        Me.GiornataButton.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(12, 42)
        Me.DataGridView1.Size = New System.Drawing.Size(874, 360)
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 3
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(786, 410)
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.TabIndex = 4
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'GestioneAvvisiClienti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(898, 446)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.AggiungiButton)
        Me.Controls.Add(Me.GiornataButton)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "GestioneAvvisiClienti"
        Me.Text = "Avvisi clienti"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents AggiungiButton As Button
    Friend WithEvents GiornataButton As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents AnnullaButton As Button
End Class
