<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class insProdottiConsigliati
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
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OperatoreCombo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ProdottoText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.AcquistatiText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ConsegnatiText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NoteText = New System.Windows.Forms.TextBox()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(150, 12)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Operatore"
        '
        'OperatoreCombo
        '
        Me.OperatoreCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OperatoreCombo.Location = New System.Drawing.Point(150, 40)
        Me.OperatoreCombo.Name = "OperatoreCombo"
        Me.OperatoreCombo.Size = New System.Drawing.Size(256, 21)
        Me.OperatoreCombo.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Prodotto consigliato"
        '
        'ProdottoText
        '
        Me.ProdottoText.Location = New System.Drawing.Point(150, 68)
        Me.ProdottoText.Name = "ProdottoText"
        Me.ProdottoText.Size = New System.Drawing.Size(256, 20)
        Me.ProdottoText.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Prodotti acquistati"
        '
        'AcquistatiText
        '
        Me.AcquistatiText.Location = New System.Drawing.Point(150, 96)
        Me.AcquistatiText.Name = "AcquistatiText"
        Me.AcquistatiText.Size = New System.Drawing.Size(256, 20)
        Me.AcquistatiText.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Campioni consegnati"
        '
        'ConsegnatiText
        '
        Me.ConsegnatiText.Location = New System.Drawing.Point(150, 124)
        Me.ConsegnatiText.Name = "ConsegnatiText"
        Me.ConsegnatiText.Size = New System.Drawing.Size(256, 20)
        Me.ConsegnatiText.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Note"
        '
        'NoteText
        '
        Me.NoteText.Multiline = True
        Me.NoteText.Location = New System.Drawing.Point(150, 152)
        Me.NoteText.Name = "NoteText"
        Me.NoteText.Size = New System.Drawing.Size(256, 80)
        Me.NoteText.TabIndex = 11
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.Color.SteelBlue
        Me.Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.Cancel_Button.Location = New System.Drawing.Point(220, 256)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(90, 28)
        Me.Cancel_Button.TabIndex = 12
        Me.Cancel_Button.Text = "Annulla"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'OK_Button
        '
        Me.OK_Button.BackColor = System.Drawing.Color.SteelBlue
        Me.OK_Button.ForeColor = System.Drawing.Color.White
        Me.OK_Button.Location = New System.Drawing.Point(316, 256)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(90, 28)
        Me.OK_Button.TabIndex = 13
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'insProdottiConsigliati
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.NoteText)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ConsegnatiText)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.AcquistatiText)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ProdottoText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.OperatoreCombo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "insProdottiConsigliati"
        Me.Text = "Prodotto consigliato"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents OperatoreCombo As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ProdottoText As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents AcquistatiText As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ConsegnatiText As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents NoteText As TextBox
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents OK_Button As Button
End Class
