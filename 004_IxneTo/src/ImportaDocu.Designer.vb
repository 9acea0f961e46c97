<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportaDocu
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
        Me.ApriButton = New System.Windows.Forms.Button()
        Me.FornitoreLabel = New System.Windows.Forms.Label()
        Me.DocumentoLabel = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.ImportaButton = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ApriButton
        '
        Me.ApriButton.BackColor = System.Drawing.Color.SteelBlue
        Me.ApriButton.ForeColor = System.Drawing.Color.White
        Me.ApriButton.Location = New System.Drawing.Point(12, 12)
        Me.ApriButton.Name = "ApriButton"
        Me.ApriButton.Size = New System.Drawing.Size(180, 28)
        Me.ApriButton.TabIndex = 0
        Me.ApriButton.Text = "Apri fattura elettronica..."
        Me.ApriButton.UseVisualStyleBackColor = False
        '
        'FornitoreLabel
        '
        Me.FornitoreLabel.AutoSize = True
        Me.FornitoreLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FornitoreLabel.Location = New System.Drawing.Point(12, 52)
        Me.FornitoreLabel.Name = "FornitoreLabel"
        Me.FornitoreLabel.TabIndex = 1
        '
        'DocumentoLabel
        '
        Me.DocumentoLabel.AutoSize = True
        Me.DocumentoLabel.Location = New System.Drawing.Point(12, 72)
        Me.DocumentoLabel.Name = "DocumentoLabel"
        Me.DocumentoLabel.TabIndex = 2
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.Location = New System.Drawing.Point(12, 96)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(616, 290)
        Me.DataGridView1.TabIndex = 3
        '
        'AnnullaButton
        '
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AnnullaButton.Location = New System.Drawing.Point(342, 400)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(90, 28)
        Me.AnnullaButton.TabIndex = 4
        Me.AnnullaButton.Text = "Annulla"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'ImportaButton
        '
        Me.ImportaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.ImportaButton.ForeColor = System.Drawing.Color.White
        Me.ImportaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImportaButton.Location = New System.Drawing.Point(438, 400)
        Me.ImportaButton.Name = "ImportaButton"
        Me.ImportaButton.Size = New System.Drawing.Size(190, 28)
        Me.ImportaButton.TabIndex = 5
        Me.ImportaButton.Text = "Importa in fattura di acquisto"
        Me.ImportaButton.UseVisualStyleBackColor = False
        '
        'ImportaDocu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(640, 440)
        Me.Controls.Add(Me.ImportaButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.DocumentoLabel)
        Me.Controls.Add(Me.FornitoreLabel)
        Me.Controls.Add(Me.ApriButton)
        Me.Name = "ImportaDocu"
        Me.Text = "Importa documento fornitore"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ApriButton As Button
    Friend WithEvents FornitoreLabel As Label
    Friend WithEvents DocumentoLabel As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents ImportaButton As Button
End Class
