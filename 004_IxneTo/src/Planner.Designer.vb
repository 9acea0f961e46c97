Partial Class Planner
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Planner))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.YesterdayButton = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TomorrowButton = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Grid1 = New SourceGrid.Grid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MacchinariCombo = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TrattamentoCombo = New System.Windows.Forms.ComboBox()
        Me.CabinaCombo = New System.Windows.Forms.ComboBox()
        Me.ImpostazioniButton = New System.Windows.Forms.Button()
        Me.CategoriaTrattCombo = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.PrincipalePAge = New System.Windows.Forms.TabPage()
        Me.Grid5 = New SourceGrid.Grid()
        Me.stampaPButton = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.larghezzacolonneButton = New System.Windows.Forms.ToolStripButton()
        Me.CabineButton = New System.Windows.Forms.ToolStripButton()
        Me.maccButton = New System.Windows.Forms.ToolStripButton()
        Me.TurniButton = New System.Windows.Forms.ToolStripButton()
        Me.FerieButton = New System.Windows.Forms.ToolStripButton()
        Me.appricoButton = New System.Windows.Forms.ToolStripButton()
        Me.sondaggiButton = New System.Windows.Forms.ToolStripButton()
        Me.analisiappbutton = New System.Windows.Forms.ToolStripButton()
        Me.addIncButton = New System.Windows.Forms.ToolStripButton()
        Me.NotificaCancButton = New System.Windows.Forms.ToolStripButton()
        Me.DettaglioPage = New System.Windows.Forms.TabPage()
        Me.stampaPlannerButton = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Grid2 = New SourceGrid.Grid()
        Me.TrattamentiPage = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Grid4 = New SourceGrid.Grid()
        Me.CabinePage = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Grid3 = New SourceGrid.Grid()
        Me.ChiDevePagareTabPage = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBoxNonCompSald = New System.Windows.Forms.GroupBox()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.AvvisoIncLabel = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.Grid1Panel = New System.Windows.Forms.Panel()
        Me.haicercatolabelfix = New System.Windows.Forms.Label()
        Me.haicercatolabel = New System.Windows.Forms.Label()
        Me.backPlannerButton = New System.Windows.Forms.Button()
        Me.AnnullaButton = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.PrincipalePAge.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.DettaglioPage.SuspendLayout()
        Me.TrattamentiPage.SuspendLayout()
        Me.CabinePage.SuspendLayout()
        Me.ChiDevePagareTabPage.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxNonCompSald.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Grid1Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Button5
        '
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Image = My.Resources.Resources.plus
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.YesterdayButton)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.TomorrowButton)
        Me.Panel3.Controls.Add(Me.DateTimePicker1)
        Me.Panel3.Name = "Panel3"
        '
        'YesterdayButton
        '
        Me.YesterdayButton.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.YesterdayButton, "YesterdayButton")
        Me.YesterdayButton.Name = "YesterdayButton"
        Me.YesterdayButton.UseVisualStyleBackColor = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TomorrowButton
        '
        Me.TomorrowButton.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TomorrowButton, "TomorrowButton")
        Me.TomorrowButton.Name = "TomorrowButton"
        Me.TomorrowButton.UseVisualStyleBackColor = False
        '
        'DateTimePicker1
        '
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.LightGreen
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.DarkRed
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Name = "Label5"
        '
        'Grid1
        '
        resources.ApplyResources(Me.Grid1, "Grid1")
        Me.Grid1.BackColor = System.Drawing.Color.Silver
        Me.Grid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Grid1.EnableSort = False
        Me.Grid1.Name = "Grid1"
        Me.Grid1.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid1.SelectionMode = SourceGrid.GridSelectionMode.Cell
        Me.Grid1.TabStop = True
        Me.Grid1.ToolTipText = ""
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Name = "Panel2"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.MacchinariCombo)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TrattamentoCombo)
        Me.GroupBox1.Controls.Add(Me.CabinaCombo)
        Me.GroupBox1.Controls.Add(Me.ImpostazioniButton)
        Me.GroupBox1.Controls.Add(Me.CategoriaTrattCombo)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'MacchinariCombo
        '
        Me.MacchinariCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.MacchinariCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MacchinariCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.MacchinariCombo, "MacchinariCombo")
        Me.MacchinariCombo.FormattingEnabled = True
        Me.MacchinariCombo.Name = "MacchinariCombo"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label8.Name = "Label8"
        '
        'TrattamentoCombo
        '
        Me.TrattamentoCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.TrattamentoCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.TrattamentoCombo, "TrattamentoCombo")
        Me.TrattamentoCombo.FormattingEnabled = True
        Me.TrattamentoCombo.Name = "TrattamentoCombo"
        '
        'CabinaCombo
        '
        Me.CabinaCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CabinaCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CabinaCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CabinaCombo, "CabinaCombo")
        Me.CabinaCombo.FormattingEnabled = True
        Me.CabinaCombo.Name = "CabinaCombo"
        '
        'ImpostazioniButton
        '
        resources.ApplyResources(Me.ImpostazioniButton, "ImpostazioniButton")
        Me.ImpostazioniButton.BackColor = System.Drawing.Color.White
        Me.ImpostazioniButton.Name = "ImpostazioniButton"
        Me.ImpostazioniButton.UseVisualStyleBackColor = True
        '
        'CategoriaTrattCombo
        '
        Me.CategoriaTrattCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CategoriaTrattCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CategoriaTrattCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CategoriaTrattCombo, "CategoriaTrattCombo")
        Me.CategoriaTrattCombo.FormattingEnabled = True
        Me.CategoriaTrattCombo.Name = "CategoriaTrattCombo"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.PrincipalePAge)
        Me.TabControl1.Controls.Add(Me.DettaglioPage)
        Me.TabControl1.Controls.Add(Me.TrattamentiPage)
        Me.TabControl1.Controls.Add(Me.CabinePage)
        Me.TabControl1.Controls.Add(Me.ChiDevePagareTabPage)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'PrincipalePAge
        '
        Me.PrincipalePAge.Controls.Add(Me.Grid5)
        Me.PrincipalePAge.Controls.Add(Me.stampaPButton)
        Me.PrincipalePAge.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.PrincipalePAge, "PrincipalePAge")
        Me.PrincipalePAge.Name = "PrincipalePAge"
        Me.PrincipalePAge.UseVisualStyleBackColor = True
        '
        'Grid5
        '
        resources.ApplyResources(Me.Grid5, "Grid5")
        Me.Grid5.BackColor = System.Drawing.Color.Silver
        Me.Grid5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Grid5.EnableSort = False
        Me.Grid5.Name = "Grid5"
        Me.Grid5.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid5.SelectionMode = SourceGrid.GridSelectionMode.Cell
        Me.Grid5.TabStop = True
        Me.Grid5.ToolTipText = ""
        '
        'stampaPButton
        '
        resources.ApplyResources(Me.stampaPButton, "stampaPButton")
        Me.stampaPButton.Name = "stampaPButton"
        Me.stampaPButton.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.larghezzacolonneButton, Me.CabineButton, Me.maccButton, Me.TurniButton, Me.FerieButton, Me.appricoButton, Me.sondaggiButton, Me.analisiappbutton, Me.addIncButton, Me.NotificaCancButton})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'larghezzacolonneButton
        '
        resources.ApplyResources(Me.larghezzacolonneButton, "larghezzacolonneButton")
        Me.larghezzacolonneButton.Name = "larghezzacolonneButton"
        '
        'CabineButton
        '
        Me.CabineButton.Image = My.Resources.Resources.cabine
        resources.ApplyResources(Me.CabineButton, "CabineButton")
        Me.CabineButton.Name = "CabineButton"
        '
        'maccButton
        '
        Me.maccButton.Image = My.Resources.Resources.System
        resources.ApplyResources(Me.maccButton, "maccButton")
        Me.maccButton.Name = "maccButton"
        '
        'TurniButton
        '
        resources.ApplyResources(Me.TurniButton, "TurniButton")
        Me.TurniButton.Name = "TurniButton"
        '
        'FerieButton
        '
        resources.ApplyResources(Me.FerieButton, "FerieButton")
        Me.FerieButton.Name = "FerieButton"
        '
        'appricoButton
        '
        Me.appricoButton.Image = My.Resources.Resources._1499191721_refresh22
        resources.ApplyResources(Me.appricoButton, "appricoButton")
        Me.appricoButton.Name = "appricoButton"
        '
        'sondaggiButton
        '
        resources.ApplyResources(Me.sondaggiButton, "sondaggiButton")
        Me.sondaggiButton.Name = "sondaggiButton"
        '
        'analisiappbutton
        '
        resources.ApplyResources(Me.analisiappbutton, "analisiappbutton")
        Me.analisiappbutton.Name = "analisiappbutton"
        '
        'addIncButton
        '
        Me.addIncButton.Image = My.Resources.Resources.plus
        resources.ApplyResources(Me.addIncButton, "addIncButton")
        Me.addIncButton.Name = "addIncButton"
        '
        'NotificaCancButton
        '
        Me.NotificaCancButton.Image = My.Resources.Resources.exclamation
        resources.ApplyResources(Me.NotificaCancButton, "NotificaCancButton")
        Me.NotificaCancButton.Name = "NotificaCancButton"
        '
        'DettaglioPage
        '
        Me.DettaglioPage.BackColor = System.Drawing.Color.White
        Me.DettaglioPage.Controls.Add(Me.stampaPlannerButton)
        Me.DettaglioPage.Controls.Add(Me.Label9)
        Me.DettaglioPage.Controls.Add(Me.Grid2)
        resources.ApplyResources(Me.DettaglioPage, "DettaglioPage")
        Me.DettaglioPage.Name = "DettaglioPage"
        '
        'stampaPlannerButton
        '
        resources.ApplyResources(Me.stampaPlannerButton, "stampaPlannerButton")
        Me.stampaPlannerButton.Name = "stampaPlannerButton"
        Me.stampaPlannerButton.UseVisualStyleBackColor = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Grid2
        '
        resources.ApplyResources(Me.Grid2, "Grid2")
        Me.Grid2.AutoStretchColumnsToFitWidth = True
        Me.Grid2.BackColor = System.Drawing.Color.Silver
        Me.Grid2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Grid2.EnableSort = True
        Me.Grid2.Name = "Grid2"
        Me.Grid2.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid2.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Grid2.TabStop = True
        Me.Grid2.ToolTipText = ""
        '
        'TrattamentiPage
        '
        Me.TrattamentiPage.Controls.Add(Me.Label2)
        Me.TrattamentiPage.Controls.Add(Me.Grid4)
        resources.ApplyResources(Me.TrattamentiPage, "TrattamentiPage")
        Me.TrattamentiPage.Name = "TrattamentiPage"
        Me.TrattamentiPage.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Grid4
        '
        resources.ApplyResources(Me.Grid4, "Grid4")
        Me.Grid4.BackColor = System.Drawing.Color.Silver
        Me.Grid4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Grid4.EnableSort = False
        Me.Grid4.Name = "Grid4"
        Me.Grid4.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid4.SelectionMode = SourceGrid.GridSelectionMode.Cell
        Me.Grid4.TabStop = True
        Me.Grid4.ToolTipText = ""
        '
        'CabinePage
        '
        Me.CabinePage.Controls.Add(Me.Label3)
        Me.CabinePage.Controls.Add(Me.Grid3)
        resources.ApplyResources(Me.CabinePage, "CabinePage")
        Me.CabinePage.Name = "CabinePage"
        Me.CabinePage.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Grid3
        '
        resources.ApplyResources(Me.Grid3, "Grid3")
        Me.Grid3.BackColor = System.Drawing.Color.Silver
        Me.Grid3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Grid3.EnableSort = False
        Me.Grid3.Name = "Grid3"
        Me.Grid3.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid3.SelectionMode = SourceGrid.GridSelectionMode.Cell
        Me.Grid3.TabStop = True
        Me.Grid3.ToolTipText = ""
        '
        'ChiDevePagareTabPage
        '
        Me.ChiDevePagareTabPage.Controls.Add(Me.Label13)
        Me.ChiDevePagareTabPage.Controls.Add(Me.GroupBox2)
        Me.ChiDevePagareTabPage.Controls.Add(Me.GroupBoxNonCompSald)
        resources.ApplyResources(Me.ChiDevePagareTabPage, "ChiDevePagareTabPage")
        Me.ChiDevePagareTabPage.Name = "ChiDevePagareTabPage"
        Me.ChiDevePagareTabPage.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.ProgressBar1)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'GroupBoxNonCompSald
        '
        resources.ApplyResources(Me.GroupBoxNonCompSald, "GroupBoxNonCompSald")
        Me.GroupBoxNonCompSald.Controls.Add(Me.ProgressBar2)
        Me.GroupBoxNonCompSald.Controls.Add(Me.AvvisoIncLabel)
        Me.GroupBoxNonCompSald.Controls.Add(Me.Label11)
        Me.GroupBoxNonCompSald.Controls.Add(Me.DataGridView3)
        Me.GroupBoxNonCompSald.Name = "GroupBoxNonCompSald"
        Me.GroupBoxNonCompSald.TabStop = False
        '
        'ProgressBar2
        '
        resources.ApplyResources(Me.ProgressBar2, "ProgressBar2")
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'AvvisoIncLabel
        '
        resources.ApplyResources(Me.AvvisoIncLabel, "AvvisoIncLabel")
        Me.AvvisoIncLabel.Name = "AvvisoIncLabel"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView3, "DataGridView3")
        Me.DataGridView3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView3.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowHeadersVisible = False
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView3.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Grid1Panel
        '
        resources.ApplyResources(Me.Grid1Panel, "Grid1Panel")
        Me.Grid1Panel.Controls.Add(Me.haicercatolabelfix)
        Me.Grid1Panel.Controls.Add(Me.haicercatolabel)
        Me.Grid1Panel.Controls.Add(Me.backPlannerButton)
        Me.Grid1Panel.Controls.Add(Me.Grid1)
        Me.Grid1Panel.Controls.Add(Me.Label5)
        Me.Grid1Panel.Controls.Add(Me.Label6)
        Me.Grid1Panel.Controls.Add(Me.Label7)
        Me.Grid1Panel.Controls.Add(Me.Panel2)
        Me.Grid1Panel.Name = "Grid1Panel"
        '
        'haicercatolabelfix
        '
        resources.ApplyResources(Me.haicercatolabelfix, "haicercatolabelfix")
        Me.haicercatolabelfix.ForeColor = System.Drawing.Color.Red
        Me.haicercatolabelfix.Name = "haicercatolabelfix"
        '
        'haicercatolabel
        '
        resources.ApplyResources(Me.haicercatolabel, "haicercatolabel")
        Me.haicercatolabel.Name = "haicercatolabel"
        '
        'backPlannerButton
        '
        resources.ApplyResources(Me.backPlannerButton, "backPlannerButton")
        Me.backPlannerButton.Name = "backPlannerButton"
        Me.backPlannerButton.UseVisualStyleBackColor = True
        '
        'AnnullaButton
        '
        resources.ApplyResources(Me.AnnullaButton, "AnnullaButton")
        Me.AnnullaButton.BackColor = System.Drawing.Color.SteelBlue
        Me.AnnullaButton.ForeColor = System.Drawing.Color.White
        Me.AnnullaButton.Name = "AnnullaButton"
        Me.AnnullaButton.UseVisualStyleBackColor = False
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'BackgroundWorker2
        '
        Me.BackgroundWorker2.WorkerReportsProgress = True
        Me.BackgroundWorker2.WorkerSupportsCancellation = True
        '
        'BackgroundWorker3
        '
        Me.BackgroundWorker3.WorkerReportsProgress = True
        Me.BackgroundWorker3.WorkerSupportsCancellation = True
        '
        'Planner
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Controls.Add(Me.AnnullaButton)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Grid1Panel)
        Me.DoubleBuffered = True
        Me.Name = "Planner"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.PrincipalePAge.ResumeLayout(False)
        Me.PrincipalePAge.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.DettaglioPage.ResumeLayout(False)
        Me.DettaglioPage.PerformLayout()
        Me.TrattamentiPage.ResumeLayout(False)
        Me.TrattamentiPage.PerformLayout()
        Me.CabinePage.ResumeLayout(False)
        Me.CabinePage.PerformLayout()
        Me.ChiDevePagareTabPage.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxNonCompSald.ResumeLayout(False)
        Me.GroupBoxNonCompSald.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Grid1Panel.ResumeLayout(False)
        Me.Grid1Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
