<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class anteprimaPreventivo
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.clienteName = New System.Windows.Forms.Label()
        Me.clienteDettagli = New System.Windows.Forms.Label()
        Me.dateEnumeroLbl = New System.Windows.Forms.Label()
        Me.noteLabel = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.totLabel = New System.Windows.Forms.Label()
        Me.descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.scontoLabel = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.clienteDettagli)
        Me.GroupBox1.Controls.Add(Me.clienteName)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(340, 113)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.noteLabel)
        Me.GroupBox2.Controls.Add(Me.dateEnumeroLbl)
        Me.GroupBox2.Location = New System.Drawing.Point(358, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(317, 113)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 131)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(663, 186)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.scontoLabel)
        Me.GroupBox4.Controls.Add(Me.totLabel)
        Me.GroupBox4.Location = New System.Drawing.Point(475, 323)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 115)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'clienteName
        '
        Me.clienteName.AutoSize = True
        Me.clienteName.Dock = System.Windows.Forms.DockStyle.Top
        Me.clienteName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clienteName.Location = New System.Drawing.Point(3, 16)
        Me.clienteName.Name = "clienteName"
        Me.clienteName.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.clienteName.Size = New System.Drawing.Size(72, 29)
        Me.clienteName.TabIndex = 0
        Me.clienteName.Text = "Label1"
        '
        'clienteDettagli
        '
        Me.clienteDettagli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clienteDettagli.Location = New System.Drawing.Point(3, 45)
        Me.clienteDettagli.Name = "clienteDettagli"
        Me.clienteDettagli.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.clienteDettagli.Size = New System.Drawing.Size(334, 65)
        Me.clienteDettagli.TabIndex = 1
        Me.clienteDettagli.Text = "Label2"
        '
        'dateEnumeroLbl
        '
        Me.dateEnumeroLbl.AutoSize = True
        Me.dateEnumeroLbl.Dock = System.Windows.Forms.DockStyle.Top
        Me.dateEnumeroLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateEnumeroLbl.Location = New System.Drawing.Point(3, 16)
        Me.dateEnumeroLbl.Name = "dateEnumeroLbl"
        Me.dateEnumeroLbl.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.dateEnumeroLbl.Size = New System.Drawing.Size(72, 29)
        Me.dateEnumeroLbl.TabIndex = 1
        Me.dateEnumeroLbl.Text = "Label1"
        '
        'noteLabel
        '
        Me.noteLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.noteLabel.Location = New System.Drawing.Point(3, 45)
        Me.noteLabel.Name = "noteLabel"
        Me.noteLabel.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.noteLabel.Size = New System.Drawing.Size(311, 65)
        Me.noteLabel.TabIndex = 2
        Me.noteLabel.Text = "Label2"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.descrizione, Me.Prezzo})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(657, 167)
        Me.DataGridView1.TabIndex = 0
        '
        'totLabel
        '
        Me.totLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.totLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totLabel.Location = New System.Drawing.Point(3, 16)
        Me.totLabel.Name = "totLabel"
        Me.totLabel.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.totLabel.Size = New System.Drawing.Size(194, 96)
        Me.totLabel.TabIndex = 1
        Me.totLabel.Text = "Label1"
        Me.totLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'descrizione
        '
        Me.descrizione.HeaderText = "Descrizione"
        Me.descrizione.Name = "descrizione"
        Me.descrizione.ReadOnly = True
        '
        'Prezzo
        '
        DataGridViewCellStyle1.Format = "C2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Prezzo.DefaultCellStyle = DataGridViewCellStyle1
        Me.Prezzo.FillWeight = 30.0!
        Me.Prezzo.HeaderText = "Prezzo"
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.ReadOnly = True
        '
        'scontoLabel
        '
        Me.scontoLabel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.scontoLabel.Location = New System.Drawing.Point(3, 84)
        Me.scontoLabel.Name = "scontoLabel"
        Me.scontoLabel.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.scontoLabel.Size = New System.Drawing.Size(194, 28)
        Me.scontoLabel.TabIndex = 2
        Me.scontoLabel.Text = "Label2"
        Me.scontoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'anteprimaPreventivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 450)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "anteprimaPreventivo"
        Me.Text = "Anteprima preventivo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents clienteName As System.Windows.Forms.Label
    Friend WithEvents clienteDettagli As System.Windows.Forms.Label
    Friend WithEvents noteLabel As System.Windows.Forms.Label
    Friend WithEvents dateEnumeroLbl As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents totLabel As System.Windows.Forms.Label
    Friend WithEvents descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prezzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents scontoLabel As System.Windows.Forms.Label
End Class
