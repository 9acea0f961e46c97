<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Intro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Intro))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Linkmoneta = New System.Windows.Forms.LinkLabel()
        Me.LinkIxneTo = New System.Windows.Forms.LinkLabel()
        Me.CabineLabel = New System.Windows.Forms.LinkLabel()
        Me.LinkTrattamenti = New System.Windows.Forms.LinkLabel()
        Me.LinkIntervallo = New System.Windows.Forms.LinkLabel()
        Me.AnagraficaLink = New System.Windows.Forms.LinkLabel()
        Me.GeneraleLink = New System.Windows.Forms.LinkLabel()
        Me.LinkOperatori = New System.Windows.Forms.LinkLabel()
        Me.LinkProdotti = New System.Windows.Forms.LinkLabel()
        Me.TrattamentiLink = New System.Windows.Forms.LinkLabel()
        Me.LinkVendite = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.Linkmoneta)
        Me.GroupBox1.Controls.Add(Me.LinkIxneTo)
        Me.GroupBox1.Controls.Add(Me.CabineLabel)
        Me.GroupBox1.Controls.Add(Me.LinkTrattamenti)
        Me.GroupBox1.Controls.Add(Me.LinkIntervallo)
        Me.GroupBox1.Controls.Add(Me.AnagraficaLink)
        Me.GroupBox1.Controls.Add(Me.GeneraleLink)
        Me.GroupBox1.Controls.Add(Me.LinkOperatori)
        Me.GroupBox1.Controls.Add(Me.LinkProdotti)
        Me.GroupBox1.Controls.Add(Me.TrattamentiLink)
        Me.GroupBox1.Controls.Add(Me.LinkVendite)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'Linkmoneta
        '
        resources.ApplyResources(Me.Linkmoneta, "Linkmoneta")
        Me.Linkmoneta.Name = "Linkmoneta"
        Me.Linkmoneta.TabStop = True
        '
        'LinkIxneTo
        '
        resources.ApplyResources(Me.LinkIxneTo, "LinkIxneTo")
        Me.LinkIxneTo.Name = "LinkIxneTo"
        Me.LinkIxneTo.TabStop = True
        '
        'CabineLabel
        '
        resources.ApplyResources(Me.CabineLabel, "CabineLabel")
        Me.CabineLabel.Name = "CabineLabel"
        Me.CabineLabel.TabStop = True
        '
        'LinkTrattamenti
        '
        resources.ApplyResources(Me.LinkTrattamenti, "LinkTrattamenti")
        Me.LinkTrattamenti.Name = "LinkTrattamenti"
        Me.LinkTrattamenti.TabStop = True
        '
        'LinkIntervallo
        '
        resources.ApplyResources(Me.LinkIntervallo, "LinkIntervallo")
        Me.LinkIntervallo.Name = "LinkIntervallo"
        Me.LinkIntervallo.TabStop = True
        '
        'AnagraficaLink
        '
        resources.ApplyResources(Me.AnagraficaLink, "AnagraficaLink")
        Me.AnagraficaLink.Name = "AnagraficaLink"
        Me.AnagraficaLink.TabStop = True
        '
        'GeneraleLink
        '
        resources.ApplyResources(Me.GeneraleLink, "GeneraleLink")
        Me.GeneraleLink.Name = "GeneraleLink"
        Me.GeneraleLink.TabStop = True
        '
        'LinkOperatori
        '
        resources.ApplyResources(Me.LinkOperatori, "LinkOperatori")
        Me.LinkOperatori.Name = "LinkOperatori"
        Me.LinkOperatori.TabStop = True
        '
        'LinkProdotti
        '
        resources.ApplyResources(Me.LinkProdotti, "LinkProdotti")
        Me.LinkProdotti.Name = "LinkProdotti"
        Me.LinkProdotti.TabStop = True
        '
        'TrattamentiLink
        '
        resources.ApplyResources(Me.TrattamentiLink, "TrattamentiLink")
        Me.TrattamentiLink.Name = "TrattamentiLink"
        Me.TrattamentiLink.TabStop = True
        '
        'LinkVendite
        '
        resources.ApplyResources(Me.LinkVendite, "LinkVendite")
        Me.LinkVendite.Name = "LinkVendite"
        Me.LinkVendite.TabStop = True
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
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Intro
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Intro"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents LinkIxneTo As LinkLabel
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents LinkOperatori As LinkLabel
    Friend WithEvents LinkProdotti As LinkLabel
    Friend WithEvents TrattamentiLink As LinkLabel
    Friend WithEvents LinkVendite As LinkLabel
    Friend WithEvents GeneraleLink As LinkLabel
    Friend WithEvents AnagraficaLink As LinkLabel
    Friend WithEvents LinkIntervallo As LinkLabel
    Friend WithEvents LinkTrattamenti As LinkLabel
    Friend WithEvents CabineLabel As LinkLabel
    Friend WithEvents Linkmoneta As LinkLabel
    Friend WithEvents LinkLabel1 As LinkLabel
End Class
