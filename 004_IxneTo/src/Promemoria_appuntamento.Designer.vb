<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Promemoria_appuntamento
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AttivoCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.continuoRadio = New System.Windows.Forms.RadioButton()
        Me.fasciaRadio = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DalleUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.AlleUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GiorniList = New System.Windows.Forms.CheckedListBox()
        Me.venerdiCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.OreUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SalvaButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.futuriCheckBox = New System.Windows.Forms.CheckBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.InviaButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DalleUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlleUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OreUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AttivoCheckBox)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.continuoRadio)
        Me.GroupBox1.Controls.Add(Me.fasciaRadio)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.DalleUpDown)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.AlleUpDown)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.GiorniList)
        Me.GroupBox1.Controls.Add(Me.venerdiCheckBox)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.OreUpDown)
        Me.GroupBox1.Controls.Add(Me.SalvaButton)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 500)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Invio automatico"
        '
        'AttivoCheckBox
        '
        Me.AttivoCheckBox.AutoSize = True
        Me.AttivoCheckBox.Location = New System.Drawing.Point(12, 22)
        Me.AttivoCheckBox.Name = "AttivoCheckBox"
        Me.AttivoCheckBox.TabIndex = 0
        Me.AttivoCheckBox.Text = "Invio automatico dei promemoria attivo"
        Me.AttivoCheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Messaggio:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 68)
        Me.TextBox1.MaxLength = 1500
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(406, 110)
        Me.TextBox1.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(318, 180)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 15)
        Me.Label4.Text = "0/1500"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(406, 30)
        Me.Label2.Text = "Tag utilizzabili: [Nome] [Cognome] [Nome centro] [ListaApp] [ListaOrario]"
        '
        'continuoRadio
        '
        Me.continuoRadio.AutoSize = True
        Me.continuoRadio.Location = New System.Drawing.Point(12, 230)
        Me.continuoRadio.Name = "continuoRadio"
        Me.continuoRadio.TabIndex = 2
        Me.continuoRadio.Text = "Invio continuo (a qualsiasi ora)"
        Me.continuoRadio.UseVisualStyleBackColor = True
        '
        'fasciaRadio
        '
        Me.fasciaRadio.AutoSize = True
        Me.fasciaRadio.Location = New System.Drawing.Point(12, 254)
        Me.fasciaRadio.Name = "fasciaRadio"
        Me.fasciaRadio.TabIndex = 3
        Me.fasciaRadio.Text = "Invio solo nella fascia oraria"
        Me.fasciaRadio.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 282)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "dalle ore"
        '
        'DalleUpDown
        '
        Me.DalleUpDown.Location = New System.Drawing.Point(90, 280)
        Me.DalleUpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.DalleUpDown.Name = "DalleUpDown"
        Me.DalleUpDown.Size = New System.Drawing.Size(50, 20)
        Me.DalleUpDown.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(150, 282)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "alle ore"
        '
        'AlleUpDown
        '
        Me.AlleUpDown.Location = New System.Drawing.Point(200, 280)
        Me.AlleUpDown.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.AlleUpDown.Name = "AlleUpDown"
        Me.AlleUpDown.Size = New System.Drawing.Size(50, 20)
        Me.AlleUpDown.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 312)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Giorni in cui inviare i promemoria:"
        '
        'GiorniList
        '
        Me.GiorniList.CheckOnClick = True
        Me.GiorniList.Items.AddRange(New Object() {"Lunedì", "Martedì", "Mercoledì", "Giovedì", "Venerdì", "Sabato", "Domenica"})
        Me.GiorniList.Location = New System.Drawing.Point(12, 330)
        Me.GiorniList.Name = "GiorniList"
        Me.GiorniList.Size = New System.Drawing.Size(150, 109)
        Me.GiorniList.TabIndex = 6
        '
        'venerdiCheckBox
        '
        Me.venerdiCheckBox.Location = New System.Drawing.Point(175, 330)
        Me.venerdiCheckBox.Name = "venerdiCheckBox"
        Me.venerdiCheckBox.Size = New System.Drawing.Size(243, 48)
        Me.venerdiCheckBox.TabIndex = 7
        Me.venerdiCheckBox.Text = "Il venerdì invia i promemoria di sabato e lunedì (nessun invio sabato e domenica)"
        Me.venerdiCheckBox.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(175, 392)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Ore di anticipo:"
        '
        'OreUpDown
        '
        Me.OreUpDown.Location = New System.Drawing.Point(270, 390)
        Me.OreUpDown.Maximum = New Decimal(New Integer() {168, 0, 0, 0})
        Me.OreUpDown.Name = "OreUpDown"
        Me.OreUpDown.Size = New System.Drawing.Size(50, 20)
        Me.OreUpDown.TabIndex = 8
        '
        'SalvaButton
        '
        Me.SalvaButton.Location = New System.Drawing.Point(257, 462)
        Me.SalvaButton.Name = "SalvaButton"
        Me.SalvaButton.Size = New System.Drawing.Size(161, 25)
        Me.SalvaButton.TabIndex = 9
        Me.SalvaButton.Text = "Salva modifiche"
        Me.SalvaButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox2.Controls.Add(Me.futuriCheckBox)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Controls.Add(Me.InviaButton)
        Me.GroupBox2.Location = New System.Drawing.Point(452, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(430, 500)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Invio manuale"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Clienti con appuntamenti il:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(170, 22)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker1.TabIndex = 0
        '
        'futuriCheckBox
        '
        Me.futuriCheckBox.AutoSize = True
        Me.futuriCheckBox.Location = New System.Drawing.Point(12, 50)
        Me.futuriCheckBox.Name = "futuriCheckBox"
        Me.futuriCheckBox.TabIndex = 1
        Me.futuriCheckBox.Text = "Elenca nel messaggio tutti gli appuntamenti futuri del cliente"
        Me.futuriCheckBox.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.Location = New System.Drawing.Point(12, 76)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(406, 378)
        Me.DataGridView1.TabIndex = 2
        '
        'InviaButton
        '
        Me.InviaButton.Location = New System.Drawing.Point(257, 462)
        Me.InviaButton.Name = "InviaButton"
        Me.InviaButton.Size = New System.Drawing.Size(161, 25)
        Me.InviaButton.TabIndex = 3
        Me.InviaButton.Text = "Invia promemoria"
        Me.InviaButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        Me.AnnullaButton.Location = New System.Drawing.Point(782, 520)
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.Size = New System.Drawing.Size(100, 25)
        Me.AnnullaButton.TabIndex = 2
        Me.AnnullaButton.Text = "Chiudi"
        Me.AnnullaButton.UseVisualStyleBackColor = True
        '
        'Promemoria_appuntamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 556)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.AnnullaButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Promemoria_appuntamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Promemoria appuntamenti"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DalleUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlleUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OreUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents AttivoCheckBox As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents continuoRadio As RadioButton
    Friend WithEvents fasciaRadio As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents DalleUpDown As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents AlleUpDown As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents GiorniList As CheckedListBox
    Friend WithEvents venerdiCheckBox As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents OreUpDown As NumericUpDown
    Friend WithEvents SalvaButton As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents futuriCheckBox As CheckBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents InviaButton As Button
    Friend WithEvents AnnullaButton As Button
End Class
