<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class VistaSettimanale
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VistaSettimanale))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.SettimanaAvanti = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettimanaSelezionata = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettimanaIndietro = New System.Windows.Forms.ToolStripButton()
        Me.ora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lunedì = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Martedì = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mercoledì = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Giovedì = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Venerdì = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sabato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Orario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quarto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.SandyBrown
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ora, Me.Lunedì, Me.Martedì, Me.Mercoledì, Me.Giovedì, Me.Venerdì, Me.Sabato, Me.Orario, Me.Quarto, Me.ID})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1018, 433)
        Me.DataGridView1.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettimanaAvanti, Me.ToolStripSeparator2, Me.SettimanaSelezionata, Me.ToolStripSeparator1, Me.SettimanaIndietro})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 408)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1018, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'SettimanaAvanti
        '
        Me.SettimanaAvanti.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SettimanaAvanti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SettimanaAvanti.Image = CType(resources.GetObject("SettimanaAvanti.Image"), System.Drawing.Image)
        Me.SettimanaAvanti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SettimanaAvanti.Name = "SettimanaAvanti"
        Me.SettimanaAvanti.Size = New System.Drawing.Size(23, 22)
        Me.SettimanaAvanti.Text = ">"
        Me.SettimanaAvanti.ToolTipText = "Prossima settimana"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'SettimanaSelezionata
        '
        Me.SettimanaSelezionata.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SettimanaSelezionata.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SettimanaSelezionata.Image = CType(resources.GetObject("SettimanaSelezionata.Image"), System.Drawing.Image)
        Me.SettimanaSelezionata.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SettimanaSelezionata.Name = "SettimanaSelezionata"
        Me.SettimanaSelezionata.Size = New System.Drawing.Size(23, 22)
        Me.SettimanaSelezionata.Text = "-"
        Me.SettimanaSelezionata.ToolTipText = "Settimana selezionata"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'SettimanaIndietro
        '
        Me.SettimanaIndietro.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SettimanaIndietro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SettimanaIndietro.Image = CType(resources.GetObject("SettimanaIndietro.Image"), System.Drawing.Image)
        Me.SettimanaIndietro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SettimanaIndietro.Name = "SettimanaIndietro"
        Me.SettimanaIndietro.Size = New System.Drawing.Size(23, 22)
        Me.SettimanaIndietro.Text = "<"
        Me.SettimanaIndietro.ToolTipText = "Settimana precedente"
        '
        'ora
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Khaki
        Me.ora.DefaultCellStyle = DataGridViewCellStyle4
        Me.ora.FillWeight = 50.0!
        Me.ora.HeaderText = "Ora"
        Me.ora.Name = "ora"
        Me.ora.ReadOnly = True
        '
        'Lunedì
        '
        Me.Lunedì.HeaderText = "Lunedì"
        Me.Lunedì.Name = "Lunedì"
        Me.Lunedì.ReadOnly = True
        '
        'Martedì
        '
        Me.Martedì.HeaderText = "Martedì"
        Me.Martedì.Name = "Martedì"
        Me.Martedì.ReadOnly = True
        '
        'Mercoledì
        '
        Me.Mercoledì.HeaderText = "Mercoledì"
        Me.Mercoledì.Name = "Mercoledì"
        Me.Mercoledì.ReadOnly = True
        '
        'Giovedì
        '
        Me.Giovedì.HeaderText = "Giovedì"
        Me.Giovedì.Name = "Giovedì"
        Me.Giovedì.ReadOnly = True
        '
        'Venerdì
        '
        Me.Venerdì.HeaderText = "Venerdì"
        Me.Venerdì.Name = "Venerdì"
        Me.Venerdì.ReadOnly = True
        '
        'Sabato
        '
        Me.Sabato.HeaderText = "Sabato"
        Me.Sabato.Name = "Sabato"
        Me.Sabato.ReadOnly = True
        '
        'Orario
        '
        Me.Orario.HeaderText = "Orario"
        Me.Orario.Name = "Orario"
        Me.Orario.ReadOnly = True
        Me.Orario.Visible = False
        '
        'Quarto
        '
        Me.Quarto.HeaderText = "Quarto"
        Me.Quarto.Name = "Quarto"
        Me.Quarto.ReadOnly = True
        Me.Quarto.Visible = False
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'VistaSettimanale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 433)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "VistaSettimanale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vista Settimanale"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents SettimanaAvanti As ToolStripButton
    Friend WithEvents SettimanaSelezionata As ToolStripButton
    Friend WithEvents SettimanaIndietro As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ora As DataGridViewTextBoxColumn
    Friend WithEvents Lunedì As DataGridViewTextBoxColumn
    Friend WithEvents Martedì As DataGridViewTextBoxColumn
    Friend WithEvents Mercoledì As DataGridViewTextBoxColumn
    Friend WithEvents Giovedì As DataGridViewTextBoxColumn
    Friend WithEvents Venerdì As DataGridViewTextBoxColumn
    Friend WithEvents Sabato As DataGridViewTextBoxColumn
    Friend WithEvents Orario As DataGridViewTextBoxColumn
    Friend WithEvents Quarto As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
End Class
