<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addAllegato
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
        Me.FileText = New System.Windows.Forms.TextBox()
        Me.SfogliaButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NomeText = New System.Windows.Forms.TextBox()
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
        Me.Label1.Text = "File"
        '
        'FileText
        '
        Me.FileText.ReadOnly = True
        Me.FileText.Location = New System.Drawing.Point(90, 12)
        Me.FileText.Name = "FileText"
        Me.FileText.Size = New System.Drawing.Size(220, 20)
        Me.FileText.TabIndex = 1
        '
        'SfogliaButton
        '
        Me.SfogliaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.SfogliaButton.ForeColor = System.Drawing.Color.White
        Me.SfogliaButton.Location = New System.Drawing.Point(316, 8)
        Me.SfogliaButton.Name = "SfogliaButton"
        Me.SfogliaButton.Size = New System.Drawing.Size(90, 28)
        Me.SfogliaButton.TabIndex = 2
        Me.SfogliaButton.Text = "Sfoglia..."
        Me.SfogliaButton.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nome"
        '
        'NomeText
        '
        Me.NomeText.Location = New System.Drawing.Point(90, 40)
        Me.NomeText.Name = "NomeText"
        Me.NomeText.Size = New System.Drawing.Size(316, 20)
        Me.NomeText.TabIndex = 4
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.Color.SteelBlue
        Me.Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.Cancel_Button.Location = New System.Drawing.Point(220, 88)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(90, 28)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Annulla"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'OK_Button
        '
        Me.OK_Button.BackColor = System.Drawing.Color.SteelBlue
        Me.OK_Button.ForeColor = System.Drawing.Color.White
        Me.OK_Button.Location = New System.Drawing.Point(316, 88)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(90, 28)
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'addAllegato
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
        Me.ClientSize = New System.Drawing.Size(420, 130)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.NomeText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SfogliaButton)
        Me.Controls.Add(Me.FileText)
        Me.Controls.Add(Me.Label1)
        Me.Name = "addAllegato"
        Me.Text = "Aggiungi allegato"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents FileText As TextBox
    Friend WithEvents SfogliaButton As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents NomeText As TextBox
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents OK_Button As Button
End Class
