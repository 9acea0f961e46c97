<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Contratto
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.RifiutoButton = New System.Windows.Forms.Button()
        Me.AccettoButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(460, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Contratto di licenza d'uso"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 36)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(460, 200)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "1. Il software è concesso in licenza d'uso non esclusiva e non trasferibile al centro che lo installa; non è venduto." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "2. Senza attivazione il software funziona come versione di prova, con i limiti indicati nel programma; i moduli aggiuntivi si attivano con il codice ricevuto all'acquisto." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "3. Non è consentito copiare, modificare, decompilare o cedere a terzi il software." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "4. I dati inseriti restano del centro, che ne è titolare del trattamento (Regolamento UE 2016/679) e ne cura le copie di sicurezza." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "5. Il software è fornito così com'è: il produttore non risponde dei danni derivanti dal suo uso o dal mancato uso."
        '
        'RifiutoButton
        '
        Me.RifiutoButton.Location = New System.Drawing.Point(12, 246)
        Me.RifiutoButton.Name = "RifiutoButton"
        Me.RifiutoButton.Size = New System.Drawing.Size(120, 23)
        Me.RifiutoButton.TabIndex = 3
        Me.RifiutoButton.Text = "Non accetto"
        Me.RifiutoButton.UseVisualStyleBackColor = True
        '
        'AccettoButton
        '
        Me.AccettoButton.Location = New System.Drawing.Point(352, 246)
        Me.AccettoButton.Name = "AccettoButton"
        Me.AccettoButton.Size = New System.Drawing.Size(120, 23)
        Me.AccettoButton.TabIndex = 2
        Me.AccettoButton.Text = "Accetto"
        Me.AccettoButton.UseVisualStyleBackColor = True
        '
        'Contratto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 281)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.AccettoButton)
        Me.Controls.Add(Me.RifiutoButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Contratto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contratto di licenza"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RifiutoButton As System.Windows.Forms.Button
    Friend WithEvents AccettoButton As System.Windows.Forms.Button
End Class
