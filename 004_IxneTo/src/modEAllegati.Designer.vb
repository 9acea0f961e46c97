<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class modEAllegati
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.topPanel = New System.Windows.Forms.Panel()
        Me.addAll = New System.Windows.Forms.Button()
        Me.genMod = New System.Windows.Forms.Button()
        Me.centerPanel = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.bottomPanel = New System.Windows.Forms.Panel()
        Me.closeButton = New System.Windows.Forms.Button()
        Me.topPanel.SuspendLayout()
        Me.centerPanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bottomPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'topPanel
        '
        Me.topPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.topPanel.Controls.Add(Me.addAll)
        Me.topPanel.Controls.Add(Me.genMod)
        Me.topPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.topPanel.Location = New System.Drawing.Point(0, 0)
        Me.topPanel.Name = "topPanel"
        Me.topPanel.Size = New System.Drawing.Size(784, 50)
        Me.topPanel.TabIndex = 0
        '
        'addAll
        '
        Me.addAll.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.addAll.Image = My.Resources.Resources.plus
        Me.addAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.addAll.Location = New System.Drawing.Point(394, 5)
        Me.addAll.Name = "addAll"
        Me.addAll.Size = New System.Drawing.Size(165, 37)
        Me.addAll.TabIndex = 1
        Me.addAll.Text = "Aggiungi allegato"
        Me.addAll.UseVisualStyleBackColor = True
        '
        'genMod
        '
        Me.genMod.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.genMod.Image = My.Resources.Resources._1436887016_editor_pencil_pen_edit_write_
        Me.genMod.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.genMod.Location = New System.Drawing.Point(222, 5)
        Me.genMod.Name = "genMod"
        Me.genMod.Size = New System.Drawing.Size(165, 37)
        Me.genMod.TabIndex = 0
        Me.genMod.Text = "Genera modulistica"
        Me.genMod.UseVisualStyleBackColor = True
        '
        'centerPanel
        '
        Me.centerPanel.Controls.Add(Me.GroupBox1)
        Me.centerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.centerPanel.Location = New System.Drawing.Point(0, 50)
        Me.centerPanel.Name = "centerPanel"
        Me.centerPanel.Size = New System.Drawing.Size(784, 511)
        Me.centerPanel.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 449)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Allegati:"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(754, 430)
        Me.DataGridView1.TabIndex = 0
        '
        'bottomPanel
        '
        Me.bottomPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.bottomPanel.Controls.Add(Me.closeButton)
        Me.bottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bottomPanel.Location = New System.Drawing.Point(0, 511)
        Me.bottomPanel.Name = "bottomPanel"
        Me.bottomPanel.Size = New System.Drawing.Size(784, 50)
        Me.bottomPanel.TabIndex = 1
        '
        'closeButton
        '
        Me.closeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.closeButton.Image = My.Resources.Resources.cross
        Me.closeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.closeButton.Location = New System.Drawing.Point(12, 11)
        Me.closeButton.Name = "closeButton"
        Me.closeButton.Size = New System.Drawing.Size(165, 25)
        Me.closeButton.TabIndex = 0
        Me.closeButton.Text = "Chiudi"
        Me.closeButton.UseVisualStyleBackColor = True
        '
        'modEAllegati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.bottomPanel)
        Me.Controls.Add(Me.centerPanel)
        Me.Controls.Add(Me.topPanel)
        Me.Name = "modEAllegati"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modulistica e allegati"
        Me.topPanel.ResumeLayout(False)
        Me.centerPanel.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bottomPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents topPanel As Panel
    Friend WithEvents centerPanel As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents bottomPanel As Panel
    Friend WithEvents closeButton As Button
    Friend WithEvents addAll As Button
    Friend WithEvents genMod As Button
End Class
