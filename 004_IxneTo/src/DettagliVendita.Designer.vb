<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DettagliVendita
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
        Me.ClienteLabel = New System.Windows.Forms.Label()
        Me.DataLabel = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TotaleLabel = New System.Windows.Forms.Label()
        Me.VersatoLabel = New System.Windows.Forms.Label()
        Me.SaldoLabel = New System.Windows.Forms.Label()
        Me.ElementoLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ClienteLabel
        '
        Me.ClienteLabel.AutoSize = True
        Me.ClienteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ClienteLabel.Location = New System.Drawing.Point(12, 9)
        Me.ClienteLabel.Name = "ClienteLabel"
        Me.ClienteLabel.TabIndex = 0
        '
        'DataLabel
        '
        Me.DataLabel.AutoSize = True
        Me.DataLabel.Location = New System.Drawing.Point(12, 29)
        Me.DataLabel.Name = "DataLabel"
        Me.DataLabel.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.Multiline = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Location = New System.Drawing.Point(12, 50)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(536, 90)
        Me.TextBox1.TabIndex = 2
        '
        'TotaleLabel
        '
        Me.TotaleLabel.AutoSize = True
        Me.TotaleLabel.Location = New System.Drawing.Point(12, 150)
        Me.TotaleLabel.Name = "TotaleLabel"
        Me.TotaleLabel.TabIndex = 3
        '
        'VersatoLabel
        '
        Me.VersatoLabel.AutoSize = True
        Me.VersatoLabel.Location = New System.Drawing.Point(190, 150)
        Me.VersatoLabel.Name = "VersatoLabel"
        Me.VersatoLabel.TabIndex = 4
        '
        'SaldoLabel
        '
        Me.SaldoLabel.AutoSize = True
        Me.SaldoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SaldoLabel.Location = New System.Drawing.Point(370, 150)
        Me.SaldoLabel.Name = "SaldoLabel"
        Me.SaldoLabel.TabIndex = 5
        '
        'ElementoLabel
        '
        Me.ElementoLabel.AutoSize = True
        Me.ElementoLabel.Location = New System.Drawing.Point(12, 175)
        Me.ElementoLabel.Name = "ElementoLabel"
        Me.ElementoLabel.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 225)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Pagamenti"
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
        Me.DataGridView1.Location = New System.Drawing.Point(12, 242)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(536, 180)
        Me.DataGridView1.TabIndex = 8
        '
        'AnnullaButton
        '
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AnnullaButton.Location = New System.Drawing.Point(458, 432)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(90, 28)
        Me.AnnullaButton.TabIndex = 9
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'DettagliVendita
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(560, 470)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ElementoLabel)
        Me.Controls.Add(Me.SaldoLabel)
        Me.Controls.Add(Me.VersatoLabel)
        Me.Controls.Add(Me.TotaleLabel)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.DataLabel)
        Me.Controls.Add(Me.ClienteLabel)
        Me.Name = "DettagliVendita"
        Me.Text = "Dettagli vendita"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ClienteLabel As Label
    Friend WithEvents DataLabel As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TotaleLabel As Label
    Friend WithEvents VersatoLabel As Label
    Friend WithEvents SaldoLabel As Label
    Friend WithEvents ElementoLabel As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents AnnullaButton As Button
End Class
