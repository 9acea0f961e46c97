<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InserimentoDatiFisiciF
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GiroPolsiText = New System.Windows.Forms.TextBox()
        Me.GiroCaviglieText = New System.Windows.Forms.TextBox()
        Me.GiroCosciaText = New System.Windows.Forms.TextBox()
        Me.GiroVitaText = New System.Windows.Forms.TextBox()
        Me.GiroSenoText = New System.Windows.Forms.TextBox()
        Me.GiroAddomeText = New System.Windows.Forms.TextBox()
        Me.PesoText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GiroColloText = New System.Windows.Forms.TextBox()
        Me.GiroFianchiText = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GiroPolsiText
        '
        Me.GiroPolsiText.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GiroPolsiText.Location = New System.Drawing.Point(324, 280)
        Me.GiroPolsiText.Name = "GiroPolsiText"
        Me.GiroPolsiText.Size = New System.Drawing.Size(100, 20)
        Me.GiroPolsiText.TabIndex = 1
        Me.GiroPolsiText.Text = "Giro Polsi"
        '
        'GiroCaviglieText
        '
        Me.GiroCaviglieText.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GiroCaviglieText.Location = New System.Drawing.Point(239, 493)
        Me.GiroCaviglieText.Name = "GiroCaviglieText"
        Me.GiroCaviglieText.Size = New System.Drawing.Size(100, 20)
        Me.GiroCaviglieText.TabIndex = 3
        Me.GiroCaviglieText.Text = "Giro Caviglie"
        '
        'GiroCosciaText
        '
        Me.GiroCosciaText.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GiroCosciaText.Location = New System.Drawing.Point(143, 347)
        Me.GiroCosciaText.Name = "GiroCosciaText"
        Me.GiroCosciaText.Size = New System.Drawing.Size(100, 20)
        Me.GiroCosciaText.TabIndex = 4
        Me.GiroCosciaText.Text = "Giro Coscia"
        '
        'GiroVitaText
        '
        Me.GiroVitaText.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GiroVitaText.Location = New System.Drawing.Point(207, 242)
        Me.GiroVitaText.Name = "GiroVitaText"
        Me.GiroVitaText.Size = New System.Drawing.Size(100, 20)
        Me.GiroVitaText.TabIndex = 5
        Me.GiroVitaText.Text = "Giro Vita"
        '
        'GiroSenoText
        '
        Me.GiroSenoText.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GiroSenoText.Location = New System.Drawing.Point(207, 198)
        Me.GiroSenoText.Name = "GiroSenoText"
        Me.GiroSenoText.Size = New System.Drawing.Size(100, 20)
        Me.GiroSenoText.TabIndex = 6
        Me.GiroSenoText.Text = "Giro Seno"
        '
        'GiroAddomeText
        '
        Me.GiroAddomeText.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GiroAddomeText.Location = New System.Drawing.Point(207, 266)
        Me.GiroAddomeText.Name = "GiroAddomeText"
        Me.GiroAddomeText.Size = New System.Drawing.Size(100, 20)
        Me.GiroAddomeText.TabIndex = 7
        Me.GiroAddomeText.Text = "Giro Addome"
        '
        'PesoText
        '
        Me.PesoText.Location = New System.Drawing.Point(15, 97)
        Me.PesoText.Name = "PesoText"
        Me.PesoText.Size = New System.Drawing.Size(38, 20)
        Me.PesoText.TabIndex = 8
        Me.PesoText.Text = "75"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Peso corporeo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(202, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Data acquisizione misure corporee"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(60, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Kg"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(441, 614)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Inserisci"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(360, 614)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "Annulla"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GiroColloText
        '
        Me.GiroColloText.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GiroColloText.Location = New System.Drawing.Point(207, 147)
        Me.GiroColloText.Name = "GiroColloText"
        Me.GiroColloText.Size = New System.Drawing.Size(100, 20)
        Me.GiroColloText.TabIndex = 15
        Me.GiroColloText.Text = "Giro Collo"
        '
        'GiroFianchiText
        '
        Me.GiroFianchiText.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GiroFianchiText.Location = New System.Drawing.Point(207, 297)
        Me.GiroFianchiText.Name = "GiroFianchiText"
        Me.GiroFianchiText.Size = New System.Drawing.Size(100, 20)
        Me.GiroFianchiText.TabIndex = 16
        Me.GiroFianchiText.Text = "Giro Fianchi"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox1.Image = My.Resources.Resources.NuovaImmagine
        Me.PictureBox1.Location = New System.Drawing.Point(143, 87)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(231, 474)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(223, 10)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(165, 20)
        Me.DateTimePicker1.TabIndex = 17
        '
        'InserimentoDatiFisiciF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(528, 649)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.GiroFianchiText)
        Me.Controls.Add(Me.GiroColloText)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PesoText)
        Me.Controls.Add(Me.GiroAddomeText)
        Me.Controls.Add(Me.GiroSenoText)
        Me.Controls.Add(Me.GiroVitaText)
        Me.Controls.Add(Me.GiroCosciaText)
        Me.Controls.Add(Me.GiroCaviglieText)
        Me.Controls.Add(Me.GiroPolsiText)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "InserimentoDatiFisiciF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inserimento dati fisici"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents GiroPolsiText As TextBox
    Friend WithEvents GiroCaviglieText As TextBox
    Friend WithEvents GiroCosciaText As TextBox
    Friend WithEvents GiroVitaText As TextBox
    Friend WithEvents GiroSenoText As TextBox
    Friend WithEvents GiroAddomeText As TextBox
    Friend WithEvents PesoText As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents GiroColloText As TextBox
    Friend WithEvents GiroFianchiText As TextBox
    Friend WithEvents DateTimePicker1 As DateTimePicker
End Class
