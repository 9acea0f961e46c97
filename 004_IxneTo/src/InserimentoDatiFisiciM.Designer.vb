<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InserimentoDatiFisiciM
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.PesoLabel = New System.Windows.Forms.Label()
        Me.PesoText = New System.Windows.Forms.TextBox()
        Me.GiroColloLabel = New System.Windows.Forms.Label()
        Me.GiroColloText = New System.Windows.Forms.TextBox()
        Me.GiroPettoLabel = New System.Windows.Forms.Label()
        Me.GiroPettoText = New System.Windows.Forms.TextBox()
        Me.GiroVitaLabel = New System.Windows.Forms.Label()
        Me.GiroVitaText = New System.Windows.Forms.TextBox()
        Me.GiroAddomeLabel = New System.Windows.Forms.Label()
        Me.GiroAddomeText = New System.Windows.Forms.TextBox()
        Me.GiroFianchiLabel = New System.Windows.Forms.Label()
        Me.GiroFianchiText = New System.Windows.Forms.TextBox()
        Me.GiroPolsiLabel = New System.Windows.Forms.Label()
        Me.GiroPolsiText = New System.Windows.Forms.TextBox()
        Me.GiroCosciaLabel = New System.Windows.Forms.Label()
        Me.GiroCosciaText = New System.Windows.Forms.TextBox()
        Me.GiroCaviglieLabel = New System.Windows.Forms.Label()
        Me.GiroCaviglieText = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(12, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Data acquisizione misure"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(12, 32)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'PesoLabel
        '
        Me.PesoLabel.AutoSize = True
        Me.PesoLabel.Location = New System.Drawing.Point(12, 68)
        Me.PesoLabel.Name = "PesoLabel"
        Me.PesoLabel.TabIndex = 2
        Me.PesoLabel.Text = "Peso corporeo (kg)"
        '
        'PesoText
        '
        Me.PesoText.Location = New System.Drawing.Point(140, 65)
        Me.PesoText.Name = "PesoText"
        Me.PesoText.Size = New System.Drawing.Size(80, 20)
        Me.PesoText.TabIndex = 3
        '
        'GiroColloLabel
        '
        Me.GiroColloLabel.AutoSize = True
        Me.GiroColloLabel.Location = New System.Drawing.Point(12, 96)
        Me.GiroColloLabel.Name = "GiroColloLabel"
        Me.GiroColloLabel.TabIndex = 4
        Me.GiroColloLabel.Text = "Giro collo (cm)"
        '
        'GiroColloText
        '
        Me.GiroColloText.Location = New System.Drawing.Point(140, 93)
        Me.GiroColloText.Name = "GiroColloText"
        Me.GiroColloText.Size = New System.Drawing.Size(80, 20)
        Me.GiroColloText.TabIndex = 5
        '
        'GiroPettoLabel
        '
        Me.GiroPettoLabel.AutoSize = True
        Me.GiroPettoLabel.Location = New System.Drawing.Point(12, 124)
        Me.GiroPettoLabel.Name = "GiroPettoLabel"
        Me.GiroPettoLabel.TabIndex = 6
        Me.GiroPettoLabel.Text = "Giro petto (cm)"
        '
        'GiroPettoText
        '
        Me.GiroPettoText.Location = New System.Drawing.Point(140, 121)
        Me.GiroPettoText.Name = "GiroPettoText"
        Me.GiroPettoText.Size = New System.Drawing.Size(80, 20)
        Me.GiroPettoText.TabIndex = 7
        '
        'GiroVitaLabel
        '
        Me.GiroVitaLabel.AutoSize = True
        Me.GiroVitaLabel.Location = New System.Drawing.Point(12, 152)
        Me.GiroVitaLabel.Name = "GiroVitaLabel"
        Me.GiroVitaLabel.TabIndex = 8
        Me.GiroVitaLabel.Text = "Giro vita (cm)"
        '
        'GiroVitaText
        '
        Me.GiroVitaText.Location = New System.Drawing.Point(140, 149)
        Me.GiroVitaText.Name = "GiroVitaText"
        Me.GiroVitaText.Size = New System.Drawing.Size(80, 20)
        Me.GiroVitaText.TabIndex = 9
        '
        'GiroAddomeLabel
        '
        Me.GiroAddomeLabel.AutoSize = True
        Me.GiroAddomeLabel.Location = New System.Drawing.Point(12, 180)
        Me.GiroAddomeLabel.Name = "GiroAddomeLabel"
        Me.GiroAddomeLabel.TabIndex = 10
        Me.GiroAddomeLabel.Text = "Giro addome (cm)"
        '
        'GiroAddomeText
        '
        Me.GiroAddomeText.Location = New System.Drawing.Point(140, 177)
        Me.GiroAddomeText.Name = "GiroAddomeText"
        Me.GiroAddomeText.Size = New System.Drawing.Size(80, 20)
        Me.GiroAddomeText.TabIndex = 11
        '
        'GiroFianchiLabel
        '
        Me.GiroFianchiLabel.AutoSize = True
        Me.GiroFianchiLabel.Location = New System.Drawing.Point(12, 208)
        Me.GiroFianchiLabel.Name = "GiroFianchiLabel"
        Me.GiroFianchiLabel.TabIndex = 12
        Me.GiroFianchiLabel.Text = "Giro fianchi (cm)"
        '
        'GiroFianchiText
        '
        Me.GiroFianchiText.Location = New System.Drawing.Point(140, 205)
        Me.GiroFianchiText.Name = "GiroFianchiText"
        Me.GiroFianchiText.Size = New System.Drawing.Size(80, 20)
        Me.GiroFianchiText.TabIndex = 13
        '
        'GiroPolsiLabel
        '
        Me.GiroPolsiLabel.AutoSize = True
        Me.GiroPolsiLabel.Location = New System.Drawing.Point(12, 236)
        Me.GiroPolsiLabel.Name = "GiroPolsiLabel"
        Me.GiroPolsiLabel.TabIndex = 14
        Me.GiroPolsiLabel.Text = "Giro polsi (cm)"
        '
        'GiroPolsiText
        '
        Me.GiroPolsiText.Location = New System.Drawing.Point(140, 233)
        Me.GiroPolsiText.Name = "GiroPolsiText"
        Me.GiroPolsiText.Size = New System.Drawing.Size(80, 20)
        Me.GiroPolsiText.TabIndex = 15
        '
        'GiroCosciaLabel
        '
        Me.GiroCosciaLabel.AutoSize = True
        Me.GiroCosciaLabel.Location = New System.Drawing.Point(12, 264)
        Me.GiroCosciaLabel.Name = "GiroCosciaLabel"
        Me.GiroCosciaLabel.TabIndex = 16
        Me.GiroCosciaLabel.Text = "Giro coscia (cm)"
        '
        'GiroCosciaText
        '
        Me.GiroCosciaText.Location = New System.Drawing.Point(140, 261)
        Me.GiroCosciaText.Name = "GiroCosciaText"
        Me.GiroCosciaText.Size = New System.Drawing.Size(80, 20)
        Me.GiroCosciaText.TabIndex = 17
        '
        'GiroCaviglieLabel
        '
        Me.GiroCaviglieLabel.AutoSize = True
        Me.GiroCaviglieLabel.Location = New System.Drawing.Point(12, 292)
        Me.GiroCaviglieLabel.Name = "GiroCaviglieLabel"
        Me.GiroCaviglieLabel.TabIndex = 18
        Me.GiroCaviglieLabel.Text = "Giro caviglie (cm)"
        '
        'GiroCaviglieText
        '
        Me.GiroCaviglieText.Location = New System.Drawing.Point(140, 289)
        Me.GiroCaviglieText.Name = "GiroCaviglieText"
        Me.GiroCaviglieText.Size = New System.Drawing.Size(80, 20)
        Me.GiroCaviglieText.TabIndex = 19
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(132, 355)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 28)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = "Annulla"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(228, 355)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 28)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "Inserisci"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'InserimentoDatiFisiciM
        '
        Me.AcceptButton = Me.Button1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(330, 400)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GiroCaviglieText)
        Me.Controls.Add(Me.GiroCaviglieLabel)
        Me.Controls.Add(Me.GiroCosciaText)
        Me.Controls.Add(Me.GiroCosciaLabel)
        Me.Controls.Add(Me.GiroPolsiText)
        Me.Controls.Add(Me.GiroPolsiLabel)
        Me.Controls.Add(Me.GiroFianchiText)
        Me.Controls.Add(Me.GiroFianchiLabel)
        Me.Controls.Add(Me.GiroAddomeText)
        Me.Controls.Add(Me.GiroAddomeLabel)
        Me.Controls.Add(Me.GiroVitaText)
        Me.Controls.Add(Me.GiroVitaLabel)
        Me.Controls.Add(Me.GiroPettoText)
        Me.Controls.Add(Me.GiroPettoLabel)
        Me.Controls.Add(Me.GiroColloText)
        Me.Controls.Add(Me.GiroColloLabel)
        Me.Controls.Add(Me.PesoText)
        Me.Controls.Add(Me.PesoLabel)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label2)
        Me.Name = "InserimentoDatiFisiciM"
        Me.Text = "Inserimento dati fisici"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label2 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents PesoLabel As Label
    Friend WithEvents PesoText As TextBox
    Friend WithEvents GiroColloLabel As Label
    Friend WithEvents GiroColloText As TextBox
    Friend WithEvents GiroPettoLabel As Label
    Friend WithEvents GiroPettoText As TextBox
    Friend WithEvents GiroVitaLabel As Label
    Friend WithEvents GiroVitaText As TextBox
    Friend WithEvents GiroAddomeLabel As Label
    Friend WithEvents GiroAddomeText As TextBox
    Friend WithEvents GiroFianchiLabel As Label
    Friend WithEvents GiroFianchiText As TextBox
    Friend WithEvents GiroPolsiLabel As Label
    Friend WithEvents GiroPolsiText As TextBox
    Friend WithEvents GiroCosciaLabel As Label
    Friend WithEvents GiroCosciaText As TextBox
    Friend WithEvents GiroCaviglieLabel As Label
    Friend WithEvents GiroCaviglieText As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
End Class
