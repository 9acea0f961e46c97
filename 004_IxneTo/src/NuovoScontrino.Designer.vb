<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NuovoScontrino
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
        Me.NumeroText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ClienteCombo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PagamentoCombo = New System.Windows.Forms.ComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TotaleLabel = New System.Windows.Forms.Label()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.SalvaButton = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Numero"
        '
        'NumeroText
        '
        Me.NumeroText.Location = New System.Drawing.Point(90, 12)
        Me.NumeroText.Name = "NumeroText"
        Me.NumeroText.Size = New System.Drawing.Size(80, 20)
        Me.NumeroText.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(190, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Data"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(230, 12)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Cliente"
        '
        'ClienteCombo
        '
        Me.ClienteCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClienteCombo.Location = New System.Drawing.Point(90, 40)
        Me.ClienteCombo.Name = "ClienteCombo"
        Me.ClienteCombo.Size = New System.Drawing.Size(340, 21)
        Me.ClienteCombo.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Pagamento"
        '
        'PagamentoCombo
        '
        Me.PagamentoCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PagamentoCombo.Location = New System.Drawing.Point(90, 68)
        Me.PagamentoCombo.Name = "PagamentoCombo"
        Me.PagamentoCombo.Size = New System.Drawing.Size(150, 21)
        Me.PagamentoCombo.TabIndex = 7
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.AllowUserToAddRows = True
        Me.DataGridView1.ReadOnly = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.Location = New System.Drawing.Point(12, 100)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(536, 280)
        Me.DataGridView1.TabIndex = 8
        '
        'TotaleLabel
        '
        Me.TotaleLabel.AutoSize = True
        Me.TotaleLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TotaleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TotaleLabel.Location = New System.Drawing.Point(12, 398)
        Me.TotaleLabel.Name = "TotaleLabel"
        Me.TotaleLabel.TabIndex = 9
        '
        'AnnullaButton
        '
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AnnullaButton.Location = New System.Drawing.Point(362, 392)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(90, 28)
        Me.AnnullaButton.TabIndex = 10
        Me.AnnullaButton.Text = "Annulla"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'SalvaButton
        '
        Me.SalvaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.SalvaButton.ForeColor = System.Drawing.Color.White
        Me.SalvaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SalvaButton.Location = New System.Drawing.Point(458, 392)
        Me.SalvaButton.Name = "SalvaButton"
        Me.SalvaButton.Size = New System.Drawing.Size(90, 28)
        Me.SalvaButton.TabIndex = 11
        Me.SalvaButton.Text = "Salva"
        Me.SalvaButton.UseVisualStyleBackColor = False
        '
        'NuovoScontrino
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(560, 440)
        Me.Controls.Add(Me.SalvaButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.TotaleLabel)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.PagamentoCombo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ClienteCombo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumeroText)
        Me.Controls.Add(Me.Label1)
        Me.Name = "NuovoScontrino"
        Me.Text = "Nuovo scontrino"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents NumeroText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents ClienteCombo As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents PagamentoCombo As ComboBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents TotaleLabel As Label
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents SalvaButton As Button
End Class
