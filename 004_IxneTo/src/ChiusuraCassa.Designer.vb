<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ChiusuraCassa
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChiusuraCassa))
        Me.ImponibileText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImportoIvaText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TotaleText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ImponibileText
        '
        Me.ImponibileText.BackColor = System.Drawing.Color.LightYellow
        Me.ImponibileText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImponibileText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImponibileText.Location = New System.Drawing.Point(40, 24)
        Me.ImponibileText.Name = "ImponibileText"
        Me.ImponibileText.ReadOnly = True
        Me.ImponibileText.Size = New System.Drawing.Size(336, 26)
        Me.ImponibileText.TabIndex = 0
        Me.ImponibileText.TabStop = False
        Me.ImponibileText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Imponibile"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Importo IVA"
        '
        'ImportoIvaText
        '
        Me.ImportoIvaText.BackColor = System.Drawing.Color.LightYellow
        Me.ImportoIvaText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImportoIvaText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportoIvaText.Location = New System.Drawing.Point(40, 80)
        Me.ImportoIvaText.Name = "ImportoIvaText"
        Me.ImportoIvaText.ReadOnly = True
        Me.ImportoIvaText.Size = New System.Drawing.Size(336, 26)
        Me.ImportoIvaText.TabIndex = 2
        Me.ImportoIvaText.TabStop = False
        Me.ImportoIvaText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(40, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Totale"
        '
        'TotaleText
        '
        Me.TotaleText.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TotaleText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotaleText.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotaleText.Location = New System.Drawing.Point(40, 152)
        Me.TotaleText.Name = "TotaleText"
        Me.TotaleText.ReadOnly = True
        Me.TotaleText.Size = New System.Drawing.Size(336, 35)
        Me.TotaleText.TabIndex = 4
        Me.TotaleText.TabStop = False
        Me.TotaleText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(40, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Contanti = 0,00€"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(216, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "POS= 0,00€"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChiusuraCassa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 216)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TotaleText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ImportoIvaText)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ImponibileText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChiusuraCassa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chiusura Cassa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ImponibileText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImportoIvaText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TotaleText As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
