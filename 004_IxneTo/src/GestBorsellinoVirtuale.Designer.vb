<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GestBorsellinoVirtuale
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GestBorsellinoVirtuale))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.proBonoButton = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.BorsellinoAzzCheck = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CognomeText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NomeText = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.movProBonoButton = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.proBonoButton)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Controls.Add(Me.BorsellinoAzzCheck)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 82)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 364)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'proBonoButton
        '
        Me.proBonoButton.BackColor = System.Drawing.Color.SteelBlue
        Me.proBonoButton.ForeColor = System.Drawing.Color.White
        Me.proBonoButton.Image = My.Resources.Resources.plus
        Me.proBonoButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.proBonoButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.proBonoButton.Location = New System.Drawing.Point(156, 19)
        Me.proBonoButton.Name = "proBonoButton"
        Me.proBonoButton.Size = New System.Drawing.Size(144, 23)
        Me.proBonoButton.TabIndex = 13
        Me.proBonoButton.Text = "Aggiungi da pro-bono"
        Me.proBonoButton.UseVisualStyleBackColor = False
        Me.proBonoButton.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(3, 48)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(754, 313)
        Me.DataGridView1.TabIndex = 0
        '
        'BorsellinoAzzCheck
        '
        Me.BorsellinoAzzCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BorsellinoAzzCheck.AutoSize = True
        Me.BorsellinoAzzCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BorsellinoAzzCheck.Location = New System.Drawing.Point(570, 23)
        Me.BorsellinoAzzCheck.Name = "BorsellinoAzzCheck"
        Me.BorsellinoAzzCheck.Size = New System.Drawing.Size(184, 17)
        Me.BorsellinoAzzCheck.TabIndex = 12
        Me.BorsellinoAzzCheck.Text = "Visualizza borsellini azzerati"
        Me.BorsellinoAzzCheck.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Image = My.Resources.Resources.plus
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(6, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(144, 23)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Aggiungi"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Image = CType(resources.GetObject("AnnullaButton.Image"), System.Drawing.Image)
        Me.AnnullaButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AnnullaButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AnnullaButton.Location = New System.Drawing.Point(660, 452)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(112, 23)
        Me.AnnullaButton.TabIndex = 21
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.CognomeText)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.NomeText)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(760, 64)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filtra per:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(6, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Cognome:"
        '
        'CognomeText
        '
        Me.CognomeText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.CognomeText.Location = New System.Drawing.Point(94, 29)
        Me.CognomeText.Name = "CognomeText"
        Me.CognomeText.Size = New System.Drawing.Size(193, 20)
        Me.CognomeText.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(293, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nome:"
        '
        'NomeText
        '
        Me.NomeText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.NomeText.Location = New System.Drawing.Point(354, 29)
        Me.NomeText.Name = "NomeText"
        Me.NomeText.Size = New System.Drawing.Size(193, 20)
        Me.NomeText.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Image = My.Resources.Resources.System
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(12, 452)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Impostazioni"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'movProBonoButton
        '
        Me.movProBonoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.movProBonoButton.BackColor = System.Drawing.Color.SteelBlue
        Me.movProBonoButton.ForeColor = System.Drawing.Color.White
        Me.movProBonoButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.movProBonoButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.movProBonoButton.Location = New System.Drawing.Point(152, 452)
        Me.movProBonoButton.Name = "movProBonoButton"
        Me.movProBonoButton.Size = New System.Drawing.Size(208, 23)
        Me.movProBonoButton.TabIndex = 23
        Me.movProBonoButton.Text = "Movimenti fondo pro-bono"
        Me.movProBonoButton.UseVisualStyleBackColor = False
        Me.movProBonoButton.Visible = False
        '
        'GestBorsellinoVirtuale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(784, 483)
        Me.Controls.Add(Me.movProBonoButton)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "GestBorsellinoVirtuale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione borsellino virtuale"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents AnnullaButton As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CognomeText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NomeText As System.Windows.Forms.TextBox
    Friend WithEvents BorsellinoAzzCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents proBonoButton As System.Windows.Forms.Button
    Friend WithEvents movProBonoButton As System.Windows.Forms.Button
End Class
