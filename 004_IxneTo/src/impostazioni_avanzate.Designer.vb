<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Impostazioni_avanzate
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
    'Non modificarla mai nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Impostazioni_avanzate))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.catTrattCheckBox = New System.Windows.Forms.CheckBox()
        Me.filtroCabineCheckBox = New System.Windows.Forms.CheckBox()
        Me.filtroMacchCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.UlterioreAppCheck = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.dilataRigheCheck = New System.Windows.Forms.CheckBox()
        Me.redimCheckBox = New System.Windows.Forms.CheckBox()
        Me.AllowMultiAppCheck = New System.Windows.Forms.CheckBox()
        Me.filtroCabinePanel = New System.Windows.Forms.Panel()
        Me.filtroCatTrattPanel = New System.Windows.Forms.Panel()
        Me.sameSettingPanel = New System.Windows.Forms.Panel()
        Me.sameSettingCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.filtroMacchinariPanel = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.googlePanel = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.googleAuthButton = New System.Windows.Forms.Button()
        Me.googleStateLabel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.helpGoogleButton = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.filtroCabinePanel.SuspendLayout()
        Me.filtroCatTrattPanel.SuspendLayout()
        Me.sameSettingPanel.SuspendLayout()
        Me.filtroMacchinariPanel.SuspendLayout()
        Me.googlePanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'catTrattCheckBox
        '
        resources.ApplyResources(Me.catTrattCheckBox, "catTrattCheckBox")
        Me.catTrattCheckBox.Name = "catTrattCheckBox"
        Me.catTrattCheckBox.UseVisualStyleBackColor = True
        '
        'filtroCabineCheckBox
        '
        resources.ApplyResources(Me.filtroCabineCheckBox, "filtroCabineCheckBox")
        Me.filtroCabineCheckBox.Name = "filtroCabineCheckBox"
        Me.filtroCabineCheckBox.UseVisualStyleBackColor = True
        '
        'filtroMacchCheckBox
        '
        resources.ApplyResources(Me.filtroMacchCheckBox, "filtroMacchCheckBox")
        Me.filtroMacchCheckBox.Name = "filtroMacchCheckBox"
        Me.filtroMacchCheckBox.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowNavigation = False
        Me.WebBrowser1.AllowWebBrowserDrop = False
        resources.ApplyResources(Me.WebBrowser1, "WebBrowser1")
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'CheckBox4
        '
        resources.ApplyResources(Me.CheckBox4, "CheckBox4")
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'UlterioreAppCheck
        '
        resources.ApplyResources(Me.UlterioreAppCheck, "UlterioreAppCheck")
        Me.UlterioreAppCheck.Name = "UlterioreAppCheck"
        Me.UlterioreAppCheck.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel1.Name = "Panel1"
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.dilataRigheCheck)
        Me.FlowLayoutPanel1.Controls.Add(Me.redimCheckBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.AllowMultiAppCheck)
        Me.FlowLayoutPanel1.Controls.Add(Me.filtroCabinePanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.filtroCatTrattPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.UlterioreAppCheck)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBox4)
        Me.FlowLayoutPanel1.Controls.Add(Me.sameSettingPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.filtroMacchinariPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button3)
        Me.FlowLayoutPanel1.Controls.Add(Me.googlePanel)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'dilataRigheCheck
        '
        resources.ApplyResources(Me.dilataRigheCheck, "dilataRigheCheck")
        Me.dilataRigheCheck.Name = "dilataRigheCheck"
        Me.dilataRigheCheck.UseVisualStyleBackColor = True
        '
        'redimCheckBox
        '
        resources.ApplyResources(Me.redimCheckBox, "redimCheckBox")
        Me.redimCheckBox.Name = "redimCheckBox"
        Me.redimCheckBox.UseVisualStyleBackColor = True
        '
        'AllowMultiAppCheck
        '
        resources.ApplyResources(Me.AllowMultiAppCheck, "AllowMultiAppCheck")
        Me.AllowMultiAppCheck.Name = "AllowMultiAppCheck"
        Me.AllowMultiAppCheck.UseVisualStyleBackColor = True
        '
        'filtroCabinePanel
        '
        Me.filtroCabinePanel.Controls.Add(Me.filtroCabineCheckBox)
        Me.filtroCabinePanel.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.filtroCabinePanel, "filtroCabinePanel")
        Me.filtroCabinePanel.Name = "filtroCabinePanel"
        '
        'filtroCatTrattPanel
        '
        Me.filtroCatTrattPanel.Controls.Add(Me.catTrattCheckBox)
        Me.filtroCatTrattPanel.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.filtroCatTrattPanel, "filtroCatTrattPanel")
        Me.filtroCatTrattPanel.Name = "filtroCatTrattPanel"
        '
        'sameSettingPanel
        '
        Me.sameSettingPanel.Controls.Add(Me.sameSettingCheckBox)
        Me.sameSettingPanel.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.sameSettingPanel, "sameSettingPanel")
        Me.sameSettingPanel.Name = "sameSettingPanel"
        '
        'sameSettingCheckBox
        '
        resources.ApplyResources(Me.sameSettingCheckBox, "sameSettingCheckBox")
        Me.sameSettingCheckBox.Name = "sameSettingCheckBox"
        Me.sameSettingCheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'filtroMacchinariPanel
        '
        Me.filtroMacchinariPanel.Controls.Add(Me.filtroMacchCheckBox)
        Me.filtroMacchinariPanel.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.filtroMacchinariPanel, "filtroMacchinariPanel")
        Me.filtroMacchinariPanel.Name = "filtroMacchinariPanel"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'googlePanel
        '
        Me.googlePanel.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.googlePanel, "googlePanel")
        Me.googlePanel.Name = "googlePanel"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.helpGoogleButton)
        Me.GroupBox1.Controls.Add(Me.googleAuthButton)
        Me.GroupBox1.Controls.Add(Me.googleStateLabel)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'googleAuthButton
        '
        resources.ApplyResources(Me.googleAuthButton, "googleAuthButton")
        Me.googleAuthButton.Name = "googleAuthButton"
        Me.googleAuthButton.UseVisualStyleBackColor = True
        '
        'googleStateLabel
        '
        Me.googleStateLabel.BackColor = System.Drawing.Color.White
        Me.googleStateLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.googleStateLabel, "googleStateLabel")
        Me.googleStateLabel.ForeColor = System.Drawing.Color.Red
        Me.googleStateLabel.Name = "googleStateLabel"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'AnnullaButton
        '
        resources.ApplyResources(Me.AnnullaButton, "AnnullaButton")
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Name = "Panel2"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'helpGoogleButton
        '
        resources.ApplyResources(Me.helpGoogleButton, "helpGoogleButton")
        Me.helpGoogleButton.Name = "helpGoogleButton"
        Me.helpGoogleButton.UseVisualStyleBackColor = True
        '
        'Impostazioni_avanzate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Impostazioni_avanzate"
        Me.Panel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.filtroCabinePanel.ResumeLayout(False)
        Me.filtroCabinePanel.PerformLayout()
        Me.filtroCatTrattPanel.ResumeLayout(False)
        Me.filtroCatTrattPanel.PerformLayout()
        Me.sameSettingPanel.ResumeLayout(False)
        Me.sameSettingPanel.PerformLayout()
        Me.filtroMacchinariPanel.ResumeLayout(False)
        Me.filtroMacchinariPanel.PerformLayout()
        Me.googlePanel.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents catTrattCheckBox As CheckBox
    Friend WithEvents filtroCabineCheckBox As CheckBox
    Friend WithEvents filtroMacchCheckBox As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents UlterioreAppCheck As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button3 As Button
    Friend WithEvents AllowMultiAppCheck As CheckBox
    Friend WithEvents redimCheckBox As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents sameSettingCheckBox As CheckBox
    Friend WithEvents dilataRigheCheck As CheckBox
    Friend WithEvents filtroMacchinariPanel As Panel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents filtroCabinePanel As Panel
    Friend WithEvents filtroCatTrattPanel As Panel
    Friend WithEvents sameSettingPanel As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents googlePanel As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents googleAuthButton As Button
    Friend WithEvents googleStateLabel As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents helpGoogleButton As Button
End Class
