<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvioCoupon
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CouponCombo = New System.Windows.Forms.ComboBox()
        Me.GestioneButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CercaText = New System.Windows.Forms.TextBox()
        Me.TuttiCheckBox = New System.Windows.Forms.CheckBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.InviaButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Coupon da inviare:"
        Me.Label1.Name = "Label1"
        '
        'CouponCombo
        '
        Me.CouponCombo.Location = New System.Drawing.Point(120, 12)
        Me.CouponCombo.Size = New System.Drawing.Size(420, 21)
        Me.CouponCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CouponCombo.Name = "CouponCombo"
        Me.CouponCombo.TabIndex = 0
        '
        'GestioneButton
        '
        Me.GestioneButton.Location = New System.Drawing.Point(550, 10)
        Me.GestioneButton.Size = New System.Drawing.Size(130, 25)
        Me.GestioneButton.Text = "Gestione coupon"
        Me.GestioneButton.Name = "GestioneButton"
        Me.GestioneButton.TabIndex = 1
        Me.GestioneButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Cerca cliente:"
        Me.Label2.Name = "Label2"
        '
        'CercaText
        '
        Me.CercaText.Location = New System.Drawing.Point(120, 45)
        Me.CercaText.Size = New System.Drawing.Size(200, 20)
        Me.CercaText.Name = "CercaText"
        Me.CercaText.TabIndex = 2
        '
        'TuttiCheckBox
        '
        Me.TuttiCheckBox.Location = New System.Drawing.Point(340, 47)
        Me.TuttiCheckBox.AutoSize = True
        Me.TuttiCheckBox.Text = "Seleziona tutti"
        Me.TuttiCheckBox.Name = "TuttiCheckBox"
        Me.TuttiCheckBox.TabIndex = 3
        Me.TuttiCheckBox.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(12, 75)
        Me.DataGridView1.Size = New System.Drawing.Size(668, 340)
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 4
        '
        'InviaButton
        '
        Me.InviaButton.Location = New System.Drawing.Point(414, 425)
        Me.InviaButton.Size = New System.Drawing.Size(161, 25)
        Me.InviaButton.Text = "Invia coupon"
        Me.InviaButton.Name = "InviaButton"
        Me.InviaButton.TabIndex = 5
        Me.InviaButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(580, 425)
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.TabIndex = 6
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'InvioCoupon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 462)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CouponCombo)
        Me.Controls.Add(Me.GestioneButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CercaText)
        Me.Controls.Add(Me.TuttiCheckBox)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.InviaButton)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "InvioCoupon"
        Me.Text = "Invio coupon"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents CouponCombo As ComboBox
    Friend WithEvents GestioneButton As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents CercaText As TextBox
    Friend WithEvents TuttiCheckBox As CheckBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents InviaButton As Button
    Friend WithEvents AnnullaButton As Button
End Class
