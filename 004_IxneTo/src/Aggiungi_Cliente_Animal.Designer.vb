<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Aggiungi_Cliente_Animal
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
        Me.NomeText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CognomeText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TelefonoText = New System.Windows.Forms.TextBox()
        Me.AnimaliButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nome"
        '
        'NomeText
        '
        Me.NomeText.Location = New System.Drawing.Point(100, 12)
        Me.NomeText.Name = "NomeText"
        Me.NomeText.Size = New System.Drawing.Size(260, 20)
        Me.NomeText.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Cognome"
        '
        'CognomeText
        '
        Me.CognomeText.Location = New System.Drawing.Point(100, 40)
        Me.CognomeText.Name = "CognomeText"
        Me.CognomeText.Size = New System.Drawing.Size(260, 20)
        Me.CognomeText.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Telefono"
        '
        'TelefonoText
        '
        Me.TelefonoText.Location = New System.Drawing.Point(100, 68)
        Me.TelefonoText.Name = "TelefonoText"
        Me.TelefonoText.Size = New System.Drawing.Size(160, 20)
        Me.TelefonoText.TabIndex = 5
        '
        'AnimaliButton
        '
        Me.AnimaliButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnimaliButton.ForeColor = System.Drawing.Color.White
        Me.AnimaliButton.Location = New System.Drawing.Point(12, 145)
        Me.AnimaliButton.Name = "AnimaliButton"
        Me.AnimaliButton.Size = New System.Drawing.Size(110, 28)
        Me.AnimaliButton.TabIndex = 6
        Me.AnimaliButton.Text = "Animali"
        Me.AnimaliButton.UseVisualStyleBackColor = False
        '
        'AnnullaButton
        '
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Location = New System.Drawing.Point(174, 145)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(90, 28)
        Me.AnnullaButton.TabIndex = 7
        Me.AnnullaButton.Text = "Annulla"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(270, 145)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 28)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Salva"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Aggiungi_Cliente_Animal
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(380, 190)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.AnimaliButton)
        Me.Controls.Add(Me.TelefonoText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CognomeText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NomeText)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Aggiungi_Cliente_Animal"
        Me.Text = "Nuovo cliente"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents NomeText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CognomeText As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TelefonoText As TextBox
    Friend WithEvents AnimaliButton As Button
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents Button1 As Button
End Class
