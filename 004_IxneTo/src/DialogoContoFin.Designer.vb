<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogoContoFin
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
        Me.CassaRadio = New System.Windows.Forms.RadioButton()
        Me.BancaRadio = New System.Windows.Forms.RadioButton()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Il conto di girofondo movimenta:"
        '
        'CassaRadio
        '
        Me.CassaRadio.AutoSize = True
        Me.CassaRadio.Checked = True
        Me.CassaRadio.Location = New System.Drawing.Point(20, 35)
        Me.CassaRadio.Name = "CassaRadio"
        Me.CassaRadio.TabIndex = 1
        Me.CassaRadio.Text = "Cassa"
        '
        'BancaRadio
        '
        Me.BancaRadio.AutoSize = True
        Me.BancaRadio.Location = New System.Drawing.Point(120, 35)
        Me.BancaRadio.Name = "BancaRadio"
        Me.BancaRadio.TabIndex = 2
        Me.BancaRadio.Text = "Banca"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.Color.SteelBlue
        Me.Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.Cancel_Button.Location = New System.Drawing.Point(150, 70)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(90, 28)
        Me.Cancel_Button.TabIndex = 3
        Me.Cancel_Button.Text = "Annulla"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'OK_Button
        '
        Me.OK_Button.BackColor = System.Drawing.Color.SteelBlue
        Me.OK_Button.ForeColor = System.Drawing.Color.White
        Me.OK_Button.Location = New System.Drawing.Point(246, 70)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(90, 28)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'DialogoContoFin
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
        Me.ClientSize = New System.Drawing.Size(350, 110)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.BancaRadio)
        Me.Controls.Add(Me.CassaRadio)
        Me.Controls.Add(Me.Label1)
        Me.Name = "DialogoContoFin"
        Me.Text = "Conto finanziario"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents CassaRadio As RadioButton
    Friend WithEvents BancaRadio As RadioButton
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents OK_Button As Button
End Class
