<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModificaAppuntamento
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ModificaAppuntamento))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Quarto1Check = New System.Windows.Forms.CheckBox()
        Me.Quarto2Check = New System.Windows.Forms.CheckBox()
        Me.Quarto3Check = New System.Windows.Forms.CheckBox()
        Me.OraLabel = New System.Windows.Forms.Label()
        Me.Quarto4Check = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PostGroup = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.oraPostLabel = New System.Windows.Forms.Label()
        Me.PostQuarto1Check = New System.Windows.Forms.CheckBox()
        Me.PostQuarto2Check = New System.Windows.Forms.CheckBox()
        Me.PostQuarto3Check = New System.Windows.Forms.CheckBox()
        Me.PostQuarto4Check = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CabinaCombo = New System.Windows.Forms.ComboBox()
        Me.OperatriceCombo = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PresoDaLabel = New System.Windows.Forms.Label()
        Me.DataLabel = New System.Windows.Forms.Label()
        Me.LabelDurata = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.AddClienteButton = New System.Windows.Forms.Button()
        Me.NonPresentatoCheck = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PostGroup.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.PostGroup)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.DataLabel)
        Me.GroupBox1.Controls.Add(Me.LabelDurata)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.AddClienteButton)
        Me.GroupBox1.Controls.Add(Me.NonPresentatoCheck)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Quarto1Check)
        Me.GroupBox3.Controls.Add(Me.Quarto2Check)
        Me.GroupBox3.Controls.Add(Me.Quarto3Check)
        Me.GroupBox3.Controls.Add(Me.OraLabel)
        Me.GroupBox3.Controls.Add(Me.Quarto4Check)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Quarto1Check
        '
        resources.ApplyResources(Me.Quarto1Check, "Quarto1Check")
        Me.Quarto1Check.Name = "Quarto1Check"
        Me.Quarto1Check.UseVisualStyleBackColor = True
        '
        'Quarto2Check
        '
        resources.ApplyResources(Me.Quarto2Check, "Quarto2Check")
        Me.Quarto2Check.Name = "Quarto2Check"
        Me.Quarto2Check.UseVisualStyleBackColor = True
        '
        'Quarto3Check
        '
        resources.ApplyResources(Me.Quarto3Check, "Quarto3Check")
        Me.Quarto3Check.Name = "Quarto3Check"
        Me.Quarto3Check.UseVisualStyleBackColor = True
        '
        'OraLabel
        '
        resources.ApplyResources(Me.OraLabel, "OraLabel")
        Me.OraLabel.BackColor = System.Drawing.Color.White
        Me.OraLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OraLabel.Name = "OraLabel"
        '
        'Quarto4Check
        '
        resources.ApplyResources(Me.Quarto4Check, "Quarto4Check")
        Me.Quarto4Check.Name = "Quarto4Check"
        Me.Quarto4Check.UseVisualStyleBackColor = True
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'PostGroup
        '
        resources.ApplyResources(Me.PostGroup, "PostGroup")
        Me.PostGroup.Controls.Add(Me.Label11)
        Me.PostGroup.Controls.Add(Me.oraPostLabel)
        Me.PostGroup.Controls.Add(Me.PostQuarto1Check)
        Me.PostGroup.Controls.Add(Me.PostQuarto2Check)
        Me.PostGroup.Controls.Add(Me.PostQuarto3Check)
        Me.PostGroup.Controls.Add(Me.PostQuarto4Check)
        Me.PostGroup.Name = "PostGroup"
        Me.PostGroup.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'oraPostLabel
        '
        resources.ApplyResources(Me.oraPostLabel, "oraPostLabel")
        Me.oraPostLabel.BackColor = System.Drawing.Color.White
        Me.oraPostLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.oraPostLabel.Name = "oraPostLabel"
        '
        'PostQuarto1Check
        '
        resources.ApplyResources(Me.PostQuarto1Check, "PostQuarto1Check")
        Me.PostQuarto1Check.Name = "PostQuarto1Check"
        Me.PostQuarto1Check.UseVisualStyleBackColor = True
        '
        'PostQuarto2Check
        '
        resources.ApplyResources(Me.PostQuarto2Check, "PostQuarto2Check")
        Me.PostQuarto2Check.Name = "PostQuarto2Check"
        Me.PostQuarto2Check.UseVisualStyleBackColor = True
        '
        'PostQuarto3Check
        '
        resources.ApplyResources(Me.PostQuarto3Check, "PostQuarto3Check")
        Me.PostQuarto3Check.Name = "PostQuarto3Check"
        Me.PostQuarto3Check.UseVisualStyleBackColor = True
        '
        'PostQuarto4Check
        '
        resources.ApplyResources(Me.PostQuarto4Check, "PostQuarto4Check")
        Me.PostQuarto4Check.Name = "PostQuarto4Check"
        Me.PostQuarto4Check.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.CabinaCombo)
        Me.GroupBox2.Controls.Add(Me.OperatriceCombo)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.PresoDaLabel)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'CabinaCombo
        '
        resources.ApplyResources(Me.CabinaCombo, "CabinaCombo")
        Me.CabinaCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CabinaCombo.FormattingEnabled = True
        Me.CabinaCombo.Name = "CabinaCombo"
        '
        'OperatriceCombo
        '
        resources.ApplyResources(Me.OperatriceCombo, "OperatriceCombo")
        Me.OperatriceCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OperatriceCombo.FormattingEnabled = True
        Me.OperatriceCombo.Name = "OperatriceCombo"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'PresoDaLabel
        '
        resources.ApplyResources(Me.PresoDaLabel, "PresoDaLabel")
        Me.PresoDaLabel.Name = "PresoDaLabel"
        '
        'DataLabel
        '
        resources.ApplyResources(Me.DataLabel, "DataLabel")
        Me.DataLabel.BackColor = System.Drawing.Color.White
        Me.DataLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataLabel.Name = "DataLabel"
        '
        'LabelDurata
        '
        resources.ApplyResources(Me.LabelDurata, "LabelDurata")
        Me.LabelDurata.Name = "LabelDurata"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'AddClienteButton
        '
        resources.ApplyResources(Me.AddClienteButton, "AddClienteButton")
        Me.AddClienteButton.Name = "AddClienteButton"
        Me.AddClienteButton.UseVisualStyleBackColor = True
        '
        'NonPresentatoCheck
        '
        resources.ApplyResources(Me.NonPresentatoCheck, "NonPresentatoCheck")
        Me.NonPresentatoCheck.Name = "NonPresentatoCheck"
        Me.NonPresentatoCheck.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.LightGreen
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Name = "Panel1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'ComboBox2
        '
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Name = "ComboBox2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'ComboBox1
        '
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'AnnullaButton
        '
        resources.ApplyResources(Me.AnnullaButton, "AnnullaButton")
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ModificaAppuntamento
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ModificaAppuntamento"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.PostGroup.ResumeLayout(False)
        Me.PostGroup.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Quarto4Check As System.Windows.Forms.CheckBox
    Friend WithEvents Quarto3Check As System.Windows.Forms.CheckBox
    Friend WithEvents Quarto2Check As System.Windows.Forms.CheckBox
    Friend WithEvents Quarto1Check As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OperatriceCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NonPresentatoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AddClienteButton As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AnnullaButton As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LabelDurata As System.Windows.Forms.Label
    Friend WithEvents DataLabel As System.Windows.Forms.Label
    Friend WithEvents OraLabel As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PresoDaLabel As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CabinaCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents PostGroup As System.Windows.Forms.GroupBox
    Friend WithEvents oraPostLabel As System.Windows.Forms.Label
    Friend WithEvents PostQuarto1Check As System.Windows.Forms.CheckBox
    Friend WithEvents PostQuarto2Check As System.Windows.Forms.CheckBox
    Friend WithEvents PostQuarto3Check As System.Windows.Forms.CheckBox
    Friend WithEvents PostQuarto4Check As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
