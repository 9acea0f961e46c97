<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard2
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
    'Non modificarla mai nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Wizard2))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.mailPanel = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mailTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.UserText = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PasswordText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FunzioniGroupBox = New System.Windows.Forms.GroupBox()
        Me.gestPrevCheckBox = New System.Windows.Forms.CheckBox()
        Me.fornitoriCheckBox = New System.Windows.Forms.CheckBox()
        Me.pagamentiCheckBox = New System.Windows.Forms.CheckBox()
        Me.gestVendutoCheckBox = New System.Windows.Forms.CheckBox()
        Me.gestIncCheckBox = New System.Windows.Forms.CheckBox()
        Me.RisorseCheck = New System.Windows.Forms.CheckBox()
        Me.StrumentiCheck = New System.Windows.Forms.CheckBox()
        Me.PrimaNotaCheck = New System.Windows.Forms.CheckBox()
        Me.clientiCheck = New System.Windows.Forms.CheckBox()
        Me.ProdottiCheck = New System.Windows.Forms.CheckBox()
        Me.Trattamenti = New System.Windows.Forms.CheckBox()
        Me.PlannerCheck = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.googleGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.googleUserTextBox = New System.Windows.Forms.TextBox()
        Me.googlePassTextBox = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.mailPanel.SuspendLayout()
        Me.FunzioniGroupBox.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.googleGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.UserText)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.PasswordText)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'mailPanel
        '
        resources.ApplyResources(Me.mailPanel, "mailPanel")
        Me.mailPanel.Controls.Add(Me.Label6)
        Me.mailPanel.Controls.Add(Me.mailTextBox)
        Me.mailPanel.Controls.Add(Me.Label3)
        Me.mailPanel.Name = "mailPanel"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'mailTextBox
        '
        resources.ApplyResources(Me.mailTextBox, "mailTextBox")
        Me.mailTextBox.Name = "mailTextBox"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Name = "Label25"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Name = "Label24"
        '
        'UserText
        '
        resources.ApplyResources(Me.UserText, "UserText")
        Me.UserText.Name = "UserText"
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'PasswordText
        '
        resources.ApplyResources(Me.PasswordText, "PasswordText")
        Me.PasswordText.Name = "PasswordText"
        Me.PasswordText.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'FunzioniGroupBox
        '
        resources.ApplyResources(Me.FunzioniGroupBox, "FunzioniGroupBox")
        Me.FunzioniGroupBox.Controls.Add(Me.gestPrevCheckBox)
        Me.FunzioniGroupBox.Controls.Add(Me.fornitoriCheckBox)
        Me.FunzioniGroupBox.Controls.Add(Me.pagamentiCheckBox)
        Me.FunzioniGroupBox.Controls.Add(Me.gestVendutoCheckBox)
        Me.FunzioniGroupBox.Controls.Add(Me.gestIncCheckBox)
        Me.FunzioniGroupBox.Controls.Add(Me.RisorseCheck)
        Me.FunzioniGroupBox.Controls.Add(Me.StrumentiCheck)
        Me.FunzioniGroupBox.Controls.Add(Me.PrimaNotaCheck)
        Me.FunzioniGroupBox.Controls.Add(Me.clientiCheck)
        Me.FunzioniGroupBox.Controls.Add(Me.ProdottiCheck)
        Me.FunzioniGroupBox.Controls.Add(Me.Trattamenti)
        Me.FunzioniGroupBox.Controls.Add(Me.PlannerCheck)
        Me.FunzioniGroupBox.Name = "FunzioniGroupBox"
        Me.FunzioniGroupBox.TabStop = False
        '
        'gestPrevCheckBox
        '
        resources.ApplyResources(Me.gestPrevCheckBox, "gestPrevCheckBox")
        Me.gestPrevCheckBox.Name = "gestPrevCheckBox"
        Me.gestPrevCheckBox.UseVisualStyleBackColor = True
        '
        'fornitoriCheckBox
        '
        resources.ApplyResources(Me.fornitoriCheckBox, "fornitoriCheckBox")
        Me.fornitoriCheckBox.Name = "fornitoriCheckBox"
        Me.fornitoriCheckBox.UseVisualStyleBackColor = True
        '
        'pagamentiCheckBox
        '
        resources.ApplyResources(Me.pagamentiCheckBox, "pagamentiCheckBox")
        Me.pagamentiCheckBox.Name = "pagamentiCheckBox"
        Me.pagamentiCheckBox.UseVisualStyleBackColor = True
        '
        'gestVendutoCheckBox
        '
        resources.ApplyResources(Me.gestVendutoCheckBox, "gestVendutoCheckBox")
        Me.gestVendutoCheckBox.Name = "gestVendutoCheckBox"
        Me.gestVendutoCheckBox.UseVisualStyleBackColor = True
        '
        'gestIncCheckBox
        '
        resources.ApplyResources(Me.gestIncCheckBox, "gestIncCheckBox")
        Me.gestIncCheckBox.Name = "gestIncCheckBox"
        Me.gestIncCheckBox.UseVisualStyleBackColor = True
        '
        'RisorseCheck
        '
        resources.ApplyResources(Me.RisorseCheck, "RisorseCheck")
        Me.RisorseCheck.Name = "RisorseCheck"
        Me.RisorseCheck.UseVisualStyleBackColor = True
        '
        'StrumentiCheck
        '
        resources.ApplyResources(Me.StrumentiCheck, "StrumentiCheck")
        Me.StrumentiCheck.Name = "StrumentiCheck"
        Me.StrumentiCheck.UseVisualStyleBackColor = True
        '
        'PrimaNotaCheck
        '
        resources.ApplyResources(Me.PrimaNotaCheck, "PrimaNotaCheck")
        Me.PrimaNotaCheck.Name = "PrimaNotaCheck"
        Me.PrimaNotaCheck.UseVisualStyleBackColor = True
        '
        'clientiCheck
        '
        resources.ApplyResources(Me.clientiCheck, "clientiCheck")
        Me.clientiCheck.Name = "clientiCheck"
        Me.clientiCheck.UseVisualStyleBackColor = True
        '
        'ProdottiCheck
        '
        resources.ApplyResources(Me.ProdottiCheck, "ProdottiCheck")
        Me.ProdottiCheck.Name = "ProdottiCheck"
        Me.ProdottiCheck.UseVisualStyleBackColor = True
        '
        'Trattamenti
        '
        resources.ApplyResources(Me.Trattamenti, "Trattamenti")
        Me.Trattamenti.Name = "Trattamenti"
        Me.Trattamenti.UseVisualStyleBackColor = True
        '
        'PlannerCheck
        '
        resources.ApplyResources(Me.PlannerCheck, "PlannerCheck")
        Me.PlannerCheck.Name = "PlannerCheck"
        Me.PlannerCheck.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Name = "Panel2"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'googleGroupBox
        '
        resources.ApplyResources(Me.googleGroupBox, "googleGroupBox")
        Me.googleGroupBox.Controls.Add(Me.googlePassTextBox)
        Me.googleGroupBox.Controls.Add(Me.googleUserTextBox)
        Me.googleGroupBox.Controls.Add(Me.Label8)
        Me.googleGroupBox.Controls.Add(Me.Label7)
        Me.googleGroupBox.Name = "googleGroupBox"
        Me.googleGroupBox.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'googleUserTextBox
        '
        resources.ApplyResources(Me.googleUserTextBox, "googleUserTextBox")
        Me.googleUserTextBox.Name = "googleUserTextBox"
        '
        'googlePassTextBox
        '
        resources.ApplyResources(Me.googlePassTextBox, "googlePassTextBox")
        Me.googlePassTextBox.Name = "googlePassTextBox"
        Me.googlePassTextBox.UseSystemPasswordChar = True
        '
        'Wizard2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.googleGroupBox)
        Me.Controls.Add(Me.mailPanel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.FunzioniGroupBox)
        Me.Name = "Wizard2"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.mailPanel.ResumeLayout(False)
        Me.mailPanel.PerformLayout()
        Me.FunzioniGroupBox.ResumeLayout(False)
        Me.FunzioniGroupBox.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.googleGroupBox.ResumeLayout(False)
        Me.googleGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents UserText As TextBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents PasswordText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents FunzioniGroupBox As GroupBox
    Friend WithEvents ProdottiCheck As CheckBox
    Friend WithEvents Trattamenti As CheckBox
    Friend WithEvents PlannerCheck As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents clientiCheck As CheckBox
    Friend WithEvents RisorseCheck As CheckBox
    Friend WithEvents StrumentiCheck As CheckBox
    Friend WithEvents PrimaNotaCheck As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents gestIncCheckBox As CheckBox
    Friend WithEvents pagamentiCheckBox As CheckBox
    Friend WithEvents gestVendutoCheckBox As CheckBox
    Friend WithEvents fornitoriCheckBox As CheckBox
    Friend WithEvents gestPrevCheckBox As CheckBox
    Friend WithEvents Button2 As Button
    Friend WithEvents mailPanel As Panel
    Friend WithEvents mailTextBox As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents googleGroupBox As GroupBox
    Friend WithEvents googlePassTextBox As TextBox
    Friend WithEvents googleUserTextBox As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
End Class
