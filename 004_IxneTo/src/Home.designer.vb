Partial Class Home
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Home))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.IxneToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostazioniToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RichiediPasswordAllaperturaDiIxneToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AggiornaIxneToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaStoricoSmsGiornataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChiudiIlProgrammaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PulsantiPrincipToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideoHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComeFunzionaIxneToToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GestioneVenditeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrattamentiToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdottiToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RisorseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenditeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContattaciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScriviciSuFacebookToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AiutaciAMigliorareToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaIModuliAggiuntiviToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriAvvioRapidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssistenzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssistenzaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaricaTeamViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssistenzaTecnicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwitchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.CentriToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.IxneToLinea2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.GestioneVenditeLinea1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddClToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ClientiToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.ListaAcquistiButton = New System.Windows.Forms.ToolStripButton()
        Me.ListaPagamentiButton = New System.Windows.Forms.ToolStripButton()
        Me.ChiusuraButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.SituazioneGiornalieraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportMensileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FatturazioneButton = New System.Windows.Forms.ToolStripButton()
        Me.GestioneVenditeLinea2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.CalendarioLinea1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArriviDirettiButton = New System.Windows.Forms.ToolStripButton()
        Me.PlannerButton = New System.Windows.Forms.ToolStripButton()
        Me.fichesButton = New System.Windows.Forms.ToolStripButton()
        Me.gestPrevButton = New System.Windows.Forms.ToolStripButton()
        Me.nuovoIncToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.NuovaVenditaButton = New System.Windows.Forms.ToolStripButton()
        Me.VistaSettButton = New System.Windows.Forms.ToolStripButton()
        Me.PromemoriaAppButton = New System.Windows.Forms.ToolStripButton()
        Me.RiepilogoButton = New System.Windows.Forms.ToolStripButton()
        Me.StampaAppButton = New System.Windows.Forms.ToolStripButton()
        Me.TurniButton = New System.Windows.Forms.ToolStripButton()
        Me.FerieButton = New System.Windows.Forms.ToolStripButton()
        Me.PrenotazioniWebButton = New System.Windows.Forms.ToolStripButton()
        Me.CalendarioLinea2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.TrattamentiLinea1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TrattamentiToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.PromoToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.TrattamentiLinea2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.ProdottiLinea1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListaProdottiToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.MagazzinoToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.FornitoriToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.ProdottiLinea2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.OperatoriLiena1 = New System.Windows.Forms.ToolStripSeparator()
        Me.UtenteToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.CabineButton = New System.Windows.Forms.ToolStripButton()
        Me.MacchinariButton = New System.Windows.Forms.ToolStripButton()
        Me.OperatoriLiena2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AltroLabel = New System.Windows.Forms.ToolStripLabel()
        Me.AltroLinea1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatisticheToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.ReminderToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.NewsToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.AltroLinea2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrimaNotaLabel = New System.Windows.Forms.ToolStripLabel()
        Me.PrimaNotaSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.QuadraturaButton = New System.Windows.Forms.ToolStripButton()
        Me.MovimentiButton = New System.Windows.Forms.ToolStripButton()
        Me.PrimaNota2Separator = New System.Windows.Forms.ToolStripSeparator()
        Me.CrescitaLabel = New System.Windows.Forms.ToolStripLabel()
        Me.CrescitaSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SMSCOMPBUTTON = New System.Windows.Forms.ToolStripButton()
        Me.MarketingButton = New System.Windows.Forms.ToolStripButton()
        Me.PresentaAmicoButton = New System.Windows.Forms.ToolStripButton()
        Me.PuntiButton = New System.Windows.Forms.ToolStripButton()
        Me.CouponButton = New System.Windows.Forms.ToolStripButton()
        Me.GestRegaliButton = New System.Windows.Forms.ToolStripButton()
        Me.addBorsStripButton = New System.Windows.Forms.ToolStripButton()
        Me.GestBorsellinoButton = New System.Windows.Forms.ToolStripButton()
        Me.campagnaButton = New System.Windows.Forms.ToolStripButton()
        Me.IncentiviOperatoriButton = New System.Windows.Forms.ToolStripButton()
        Me.impegniButton = New System.Windows.Forms.ToolStripButton()
        Me.CrescitaSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.socialToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.socialToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.socialCommunityTool = New System.Windows.Forms.ToolStripButton()
        Me.SocialGalleryTool = New System.Windows.Forms.ToolStripButton()
        Me.socialToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnalisiVarieToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me.AnalisiVarieToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnalisiIncassiToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.AnalisiVarieToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UtentInfoLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker5 = New System.ComponentModel.BackgroundWorker()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker6 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker7 = New System.ComponentModel.BackgroundWorker()
        Me.macAddBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.SystemColors.ControlDark
        resources.ApplyResources(Me.MenuStrip, "MenuStrip")
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IxneToToolStripMenuItem, Me.ViewMenu, Me.HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem, Me.VideoHelpToolStripMenuItem, Me.ToolsMenu, Me.ContattaciToolStripMenuItem, Me.WindowsMenu, Me.HelpMenu, Me.AssistenzaToolStripMenuItem1})
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'IxneToToolStripMenuItem
        '
        Me.IxneToToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpostazioniToolStripMenuItem1, Me.RichiediPasswordAllaperturaDiIxneToToolStripMenuItem, Me.AggiornaIxneToToolStripMenuItem, Me.StampaStoricoSmsGiornataToolStripMenuItem, Me.ChiudiIlProgrammaToolStripMenuItem})
        Me.IxneToToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.IxneToToolStripMenuItem.Name = "IxneToToolStripMenuItem"
        resources.ApplyResources(Me.IxneToToolStripMenuItem, "IxneToToolStripMenuItem")
        '
        'ImpostazioniToolStripMenuItem1
        '
        Me.ImpostazioniToolStripMenuItem1.Name = "ImpostazioniToolStripMenuItem1"
        resources.ApplyResources(Me.ImpostazioniToolStripMenuItem1, "ImpostazioniToolStripMenuItem1")
        '
        'RichiediPasswordAllaperturaDiIxneToToolStripMenuItem
        '
        Me.RichiediPasswordAllaperturaDiIxneToToolStripMenuItem.Name = "RichiediPasswordAllaperturaDiIxneToToolStripMenuItem"
        resources.ApplyResources(Me.RichiediPasswordAllaperturaDiIxneToToolStripMenuItem, "RichiediPasswordAllaperturaDiIxneToToolStripMenuItem")
        '
        'AggiornaIxneToToolStripMenuItem
        '
        Me.AggiornaIxneToToolStripMenuItem.Name = "AggiornaIxneToToolStripMenuItem"
        resources.ApplyResources(Me.AggiornaIxneToToolStripMenuItem, "AggiornaIxneToToolStripMenuItem")
        '
        'StampaStoricoSmsGiornataToolStripMenuItem
        '
        Me.StampaStoricoSmsGiornataToolStripMenuItem.Name = "StampaStoricoSmsGiornataToolStripMenuItem"
        resources.ApplyResources(Me.StampaStoricoSmsGiornataToolStripMenuItem, "StampaStoricoSmsGiornataToolStripMenuItem")
        '
        'ChiudiIlProgrammaToolStripMenuItem
        '
        Me.ChiudiIlProgrammaToolStripMenuItem.Name = "ChiudiIlProgrammaToolStripMenuItem"
        resources.ApplyResources(Me.ChiudiIlProgrammaToolStripMenuItem, "ChiudiIlProgrammaToolStripMenuItem")
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem, Me.PulsantiPrincipToolStrip})
        Me.ViewMenu.ForeColor = System.Drawing.Color.White
        Me.ViewMenu.Name = "ViewMenu"
        resources.ApplyResources(Me.ViewMenu, "ViewMenu")
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        resources.ApplyResources(Me.ToolBarToolStripMenuItem, "ToolBarToolStripMenuItem")
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        resources.ApplyResources(Me.StatusBarToolStripMenuItem, "StatusBarToolStripMenuItem")
        '
        'PulsantiPrincipToolStrip
        '
        Me.PulsantiPrincipToolStrip.Checked = True
        Me.PulsantiPrincipToolStrip.CheckOnClick = True
        Me.PulsantiPrincipToolStrip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PulsantiPrincipToolStrip.Name = "PulsantiPrincipToolStrip"
        resources.ApplyResources(Me.PulsantiPrincipToolStrip, "PulsantiPrincipToolStrip")
        '
        'HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem
        '
        Me.HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem, "HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem")
        Me.HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem.Name = "HttpwwwqscesoftwarecomnoispahtmlToolStripMenuItem"
        '
        'VideoHelpToolStripMenuItem
        '
        Me.VideoHelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComeFunzionaIxneToToolStripMenuItem1, Me.GestioneVenditeToolStripMenuItem1, Me.TrattamentiToolStripMenuItem1, Me.ProdottiToolStripMenuItem1, Me.RisorseToolStripMenuItem1, Me.VenditeToolStripMenuItem})
        Me.VideoHelpToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.VideoHelpToolStripMenuItem.Name = "VideoHelpToolStripMenuItem"
        resources.ApplyResources(Me.VideoHelpToolStripMenuItem, "VideoHelpToolStripMenuItem")
        '
        'ComeFunzionaIxneToToolStripMenuItem1
        '
        Me.ComeFunzionaIxneToToolStripMenuItem1.Name = "ComeFunzionaIxneToToolStripMenuItem1"
        resources.ApplyResources(Me.ComeFunzionaIxneToToolStripMenuItem1, "ComeFunzionaIxneToToolStripMenuItem1")
        '
        'GestioneVenditeToolStripMenuItem1
        '
        Me.GestioneVenditeToolStripMenuItem1.Name = "GestioneVenditeToolStripMenuItem1"
        resources.ApplyResources(Me.GestioneVenditeToolStripMenuItem1, "GestioneVenditeToolStripMenuItem1")
        '
        'TrattamentiToolStripMenuItem1
        '
        Me.TrattamentiToolStripMenuItem1.Name = "TrattamentiToolStripMenuItem1"
        resources.ApplyResources(Me.TrattamentiToolStripMenuItem1, "TrattamentiToolStripMenuItem1")
        '
        'ProdottiToolStripMenuItem1
        '
        Me.ProdottiToolStripMenuItem1.Name = "ProdottiToolStripMenuItem1"
        resources.ApplyResources(Me.ProdottiToolStripMenuItem1, "ProdottiToolStripMenuItem1")
        '
        'RisorseToolStripMenuItem1
        '
        Me.RisorseToolStripMenuItem1.Name = "RisorseToolStripMenuItem1"
        resources.ApplyResources(Me.RisorseToolStripMenuItem1, "RisorseToolStripMenuItem1")
        '
        'VenditeToolStripMenuItem
        '
        Me.VenditeToolStripMenuItem.Name = "VenditeToolStripMenuItem"
        resources.ApplyResources(Me.VenditeToolStripMenuItem, "VenditeToolStripMenuItem")
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem})
        Me.ToolsMenu.ForeColor = System.Drawing.Color.White
        Me.ToolsMenu.Name = "ToolsMenu"
        resources.ApplyResources(Me.ToolsMenu, "ToolsMenu")
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        resources.ApplyResources(Me.OptionsToolStripMenuItem, "OptionsToolStripMenuItem")
        '
        'ContattaciToolStripMenuItem
        '
        Me.ContattaciToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScriviciSuFacebookToolStripMenuItem1, Me.AiutaciAMigliorareToolStripMenuItem1, Me.VisualizzaIModuliAggiuntiviToolStripMenuItem1})
        Me.ContattaciToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.ContattaciToolStripMenuItem.Name = "ContattaciToolStripMenuItem"
        resources.ApplyResources(Me.ContattaciToolStripMenuItem, "ContattaciToolStripMenuItem")
        '
        'ScriviciSuFacebookToolStripMenuItem1
        '
        Me.ScriviciSuFacebookToolStripMenuItem1.Name = "ScriviciSuFacebookToolStripMenuItem1"
        resources.ApplyResources(Me.ScriviciSuFacebookToolStripMenuItem1, "ScriviciSuFacebookToolStripMenuItem1")
        '
        'AiutaciAMigliorareToolStripMenuItem1
        '
        Me.AiutaciAMigliorareToolStripMenuItem1.Name = "AiutaciAMigliorareToolStripMenuItem1"
        resources.ApplyResources(Me.AiutaciAMigliorareToolStripMenuItem1, "AiutaciAMigliorareToolStripMenuItem1")
        '
        'VisualizzaIModuliAggiuntiviToolStripMenuItem1
        '
        Me.VisualizzaIModuliAggiuntiviToolStripMenuItem1.Name = "VisualizzaIModuliAggiuntiviToolStripMenuItem1"
        resources.ApplyResources(Me.VisualizzaIModuliAggiuntiviToolStripMenuItem1, "VisualizzaIModuliAggiuntiviToolStripMenuItem1")
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApriAvvioRapidoToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.ForeColor = System.Drawing.Color.White
        Me.WindowsMenu.Name = "WindowsMenu"
        resources.ApplyResources(Me.WindowsMenu, "WindowsMenu")
        '
        'ApriAvvioRapidoToolStripMenuItem
        '
        Me.ApriAvvioRapidoToolStripMenuItem.Name = "ApriAvvioRapidoToolStripMenuItem"
        resources.ApplyResources(Me.ApriAvvioRapidoToolStripMenuItem, "ApriAvvioRapidoToolStripMenuItem")
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        resources.ApplyResources(Me.CascadeToolStripMenuItem, "CascadeToolStripMenuItem")
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        resources.ApplyResources(Me.TileVerticalToolStripMenuItem, "TileVerticalToolStripMenuItem")
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        resources.ApplyResources(Me.TileHorizontalToolStripMenuItem, "TileHorizontalToolStripMenuItem")
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        resources.ApplyResources(Me.CloseAllToolStripMenuItem, "CloseAllToolStripMenuItem")
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        resources.ApplyResources(Me.ArrangeIconsToolStripMenuItem, "ArrangeIconsToolStripMenuItem")
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AssistenzaToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpMenu.ForeColor = System.Drawing.Color.White
        Me.HelpMenu.Name = "HelpMenu"
        resources.ApplyResources(Me.HelpMenu, "HelpMenu")
        '
        'AssistenzaToolStripMenuItem
        '
        Me.AssistenzaToolStripMenuItem.Name = "AssistenzaToolStripMenuItem"
        resources.ApplyResources(Me.AssistenzaToolStripMenuItem, "AssistenzaToolStripMenuItem")
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        '
        'AssistenzaToolStripMenuItem1
        '
        Me.AssistenzaToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScaricaTeamViewerToolStripMenuItem, Me.AssistenzaTecnicaToolStripMenuItem, Me.SwitchToolStripMenuItem})
        Me.AssistenzaToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.AssistenzaToolStripMenuItem1.Name = "AssistenzaToolStripMenuItem1"
        resources.ApplyResources(Me.AssistenzaToolStripMenuItem1, "AssistenzaToolStripMenuItem1")
        '
        'ScaricaTeamViewerToolStripMenuItem
        '
        Me.ScaricaTeamViewerToolStripMenuItem.Name = "ScaricaTeamViewerToolStripMenuItem"
        resources.ApplyResources(Me.ScaricaTeamViewerToolStripMenuItem, "ScaricaTeamViewerToolStripMenuItem")
        '
        'AssistenzaTecnicaToolStripMenuItem
        '
        Me.AssistenzaTecnicaToolStripMenuItem.Name = "AssistenzaTecnicaToolStripMenuItem"
        resources.ApplyResources(Me.AssistenzaTecnicaToolStripMenuItem, "AssistenzaTecnicaToolStripMenuItem")
        '
        'SwitchToolStripMenuItem
        '
        Me.SwitchToolStripMenuItem.Name = "SwitchToolStripMenuItem"
        resources.ApplyResources(Me.SwitchToolStripMenuItem, "SwitchToolStripMenuItem")
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CentriToolStrip, Me.IxneToLinea2, Me.ToolStripLabel4, Me.GestioneVenditeLinea1, Me.AddClToolStripButton, Me.ClientiToolStrip, Me.ListaAcquistiButton, Me.ListaPagamentiButton, Me.ChiusuraButton, Me.FatturazioneButton, Me.GestioneVenditeLinea2, Me.ToolStripLabel2, Me.CalendarioLinea1, Me.ArriviDirettiButton, Me.PlannerButton, Me.fichesButton, Me.gestPrevButton, Me.nuovoIncToolStripButton, Me.NuovaVenditaButton, Me.VistaSettButton, Me.PromemoriaAppButton, Me.RiepilogoButton, Me.StampaAppButton, Me.TurniButton, Me.FerieButton, Me.PrenotazioniWebButton, Me.CalendarioLinea2, Me.ToolStripLabel5, Me.TrattamentiLinea1, Me.TrattamentiToolStrip, Me.PromoToolStrip, Me.TrattamentiLinea2, Me.ToolStripLabel6, Me.ProdottiLinea1, Me.ListaProdottiToolStrip, Me.MagazzinoToolStrip, Me.FornitoriToolStrip, Me.ProdottiLinea2, Me.ToolStripLabel1, Me.OperatoriLiena1, Me.UtenteToolStripMenuItem, Me.CabineButton, Me.MacchinariButton, Me.OperatoriLiena2, Me.AltroLabel, Me.AltroLinea1, Me.StatisticheToolStrip, Me.ReminderToolStrip, Me.NewsToolStrip, Me.AltroLinea2, Me.PrimaNotaLabel, Me.PrimaNotaSeparator, Me.QuadraturaButton, Me.MovimentiButton, Me.PrimaNota2Separator, Me.CrescitaLabel, Me.CrescitaSeparator1, Me.SMSCOMPBUTTON, Me.MarketingButton, Me.PresentaAmicoButton, Me.PuntiButton, Me.CouponButton, Me.GestRegaliButton, Me.addBorsStripButton, Me.GestBorsellinoButton, Me.campagnaButton, Me.IncentiviOperatoriButton, Me.impegniButton, Me.CrescitaSeparator2, Me.socialToolStripLabel3, Me.socialToolStripSeparator1, Me.socialCommunityTool, Me.SocialGalleryTool, Me.socialToolStripSeparator2, Me.AnalisiVarieToolStripLabel, Me.AnalisiVarieToolStripSeparator1, Me.AnalisiIncassiToolStripButton, Me.AnalisiVarieToolStripSeparator2})
        Me.ToolStrip.Name = "ToolStrip"
        '
        'CentriToolStrip
        '
        resources.ApplyResources(Me.CentriToolStrip, "CentriToolStrip")
        Me.CentriToolStrip.Name = "CentriToolStrip"
        Me.CentriToolStrip.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'IxneToLinea2
        '
        Me.IxneToLinea2.Name = "IxneToLinea2"
        resources.ApplyResources(Me.IxneToLinea2, "IxneToLinea2")
        Me.IxneToLinea2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ToolStripLabel4
        '
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        Me.ToolStripLabel4.Image = Global.IxneTo.My.Resources.Resources.youtube
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        '
        'GestioneVenditeLinea1
        '
        Me.GestioneVenditeLinea1.Name = "GestioneVenditeLinea1"
        resources.ApplyResources(Me.GestioneVenditeLinea1, "GestioneVenditeLinea1")
        Me.GestioneVenditeLinea1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'AddClToolStripButton
        '
        resources.ApplyResources(Me.AddClToolStripButton, "AddClToolStripButton")
        Me.AddClToolStripButton.Name = "AddClToolStripButton"
        '
        'ClientiToolStrip
        '
        resources.ApplyResources(Me.ClientiToolStrip, "ClientiToolStrip")
        Me.ClientiToolStrip.Name = "ClientiToolStrip"
        '
        'ListaAcquistiButton
        '
        resources.ApplyResources(Me.ListaAcquistiButton, "ListaAcquistiButton")
        Me.ListaAcquistiButton.Name = "ListaAcquistiButton"
        Me.ListaAcquistiButton.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'ListaPagamentiButton
        '
        resources.ApplyResources(Me.ListaPagamentiButton, "ListaPagamentiButton")
        Me.ListaPagamentiButton.Name = "ListaPagamentiButton"
        Me.ListaPagamentiButton.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'ChiusuraButton
        '
        Me.ChiusuraButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SituazioneGiornalieraToolStripMenuItem, Me.ReportMensileToolStripMenuItem})
        resources.ApplyResources(Me.ChiusuraButton, "ChiusuraButton")
        Me.ChiusuraButton.Name = "ChiusuraButton"
        Me.ChiusuraButton.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'SituazioneGiornalieraToolStripMenuItem
        '
        Me.SituazioneGiornalieraToolStripMenuItem.Name = "SituazioneGiornalieraToolStripMenuItem"
        resources.ApplyResources(Me.SituazioneGiornalieraToolStripMenuItem, "SituazioneGiornalieraToolStripMenuItem")
        '
        'ReportMensileToolStripMenuItem
        '
        Me.ReportMensileToolStripMenuItem.Name = "ReportMensileToolStripMenuItem"
        resources.ApplyResources(Me.ReportMensileToolStripMenuItem, "ReportMensileToolStripMenuItem")
        '
        'FatturazioneButton
        '
        resources.ApplyResources(Me.FatturazioneButton, "FatturazioneButton")
        Me.FatturazioneButton.Name = "FatturazioneButton"
        Me.FatturazioneButton.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'GestioneVenditeLinea2
        '
        Me.GestioneVenditeLinea2.Name = "GestioneVenditeLinea2"
        resources.ApplyResources(Me.GestioneVenditeLinea2, "GestioneVenditeLinea2")
        Me.GestioneVenditeLinea2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.Image = Global.IxneTo.My.Resources.Resources.youtube
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'CalendarioLinea1
        '
        Me.CalendarioLinea1.Name = "CalendarioLinea1"
        resources.ApplyResources(Me.CalendarioLinea1, "CalendarioLinea1")
        Me.CalendarioLinea1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ArriviDirettiButton
        '
        resources.ApplyResources(Me.ArriviDirettiButton, "ArriviDirettiButton")
        Me.ArriviDirettiButton.Name = "ArriviDirettiButton"
        '
        'PlannerButton
        '
        resources.ApplyResources(Me.PlannerButton, "PlannerButton")
        Me.PlannerButton.Name = "PlannerButton"
        Me.PlannerButton.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'fichesButton
        '
        resources.ApplyResources(Me.fichesButton, "fichesButton")
        Me.fichesButton.Name = "fichesButton"
        '
        'gestPrevButton
        '
        resources.ApplyResources(Me.gestPrevButton, "gestPrevButton")
        Me.gestPrevButton.Name = "gestPrevButton"
        '
        'nuovoIncToolStripButton
        '
        resources.ApplyResources(Me.nuovoIncToolStripButton, "nuovoIncToolStripButton")
        Me.nuovoIncToolStripButton.Name = "nuovoIncToolStripButton"
        Me.nuovoIncToolStripButton.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'NuovaVenditaButton
        '
        resources.ApplyResources(Me.NuovaVenditaButton, "NuovaVenditaButton")
        Me.NuovaVenditaButton.Name = "NuovaVenditaButton"
        Me.NuovaVenditaButton.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'VistaSettButton
        '
        resources.ApplyResources(Me.VistaSettButton, "VistaSettButton")
        Me.VistaSettButton.Name = "VistaSettButton"
        '
        'PromemoriaAppButton
        '
        resources.ApplyResources(Me.PromemoriaAppButton, "PromemoriaAppButton")
        Me.PromemoriaAppButton.Name = "PromemoriaAppButton"
        '
        'RiepilogoButton
        '
        resources.ApplyResources(Me.RiepilogoButton, "RiepilogoButton")
        Me.RiepilogoButton.Name = "RiepilogoButton"
        '
        'StampaAppButton
        '
        resources.ApplyResources(Me.StampaAppButton, "StampaAppButton")
        Me.StampaAppButton.Name = "StampaAppButton"
        Me.StampaAppButton.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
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
        'PrenotazioniWebButton
        '
        resources.ApplyResources(Me.PrenotazioniWebButton, "PrenotazioniWebButton")
        Me.PrenotazioniWebButton.Name = "PrenotazioniWebButton"
        '
        'CalendarioLinea2
        '
        Me.CalendarioLinea2.Name = "CalendarioLinea2"
        resources.ApplyResources(Me.CalendarioLinea2, "CalendarioLinea2")
        Me.CalendarioLinea2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ToolStripLabel5
        '
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        Me.ToolStripLabel5.Image = Global.IxneTo.My.Resources.Resources.youtube
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        '
        'TrattamentiLinea1
        '
        Me.TrattamentiLinea1.Name = "TrattamentiLinea1"
        resources.ApplyResources(Me.TrattamentiLinea1, "TrattamentiLinea1")
        Me.TrattamentiLinea1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'TrattamentiToolStrip
        '
        resources.ApplyResources(Me.TrattamentiToolStrip, "TrattamentiToolStrip")
        Me.TrattamentiToolStrip.Name = "TrattamentiToolStrip"
        Me.TrattamentiToolStrip.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'PromoToolStrip
        '
        resources.ApplyResources(Me.PromoToolStrip, "PromoToolStrip")
        Me.PromoToolStrip.Name = "PromoToolStrip"
        Me.PromoToolStrip.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'TrattamentiLinea2
        '
        Me.TrattamentiLinea2.Name = "TrattamentiLinea2"
        resources.ApplyResources(Me.TrattamentiLinea2, "TrattamentiLinea2")
        Me.TrattamentiLinea2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ToolStripLabel6
        '
        resources.ApplyResources(Me.ToolStripLabel6, "ToolStripLabel6")
        Me.ToolStripLabel6.Image = Global.IxneTo.My.Resources.Resources.youtube
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        '
        'ProdottiLinea1
        '
        Me.ProdottiLinea1.Name = "ProdottiLinea1"
        resources.ApplyResources(Me.ProdottiLinea1, "ProdottiLinea1")
        Me.ProdottiLinea1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ListaProdottiToolStrip
        '
        resources.ApplyResources(Me.ListaProdottiToolStrip, "ListaProdottiToolStrip")
        Me.ListaProdottiToolStrip.Name = "ListaProdottiToolStrip"
        Me.ListaProdottiToolStrip.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'MagazzinoToolStrip
        '
        resources.ApplyResources(Me.MagazzinoToolStrip, "MagazzinoToolStrip")
        Me.MagazzinoToolStrip.Name = "MagazzinoToolStrip"
        Me.MagazzinoToolStrip.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'FornitoriToolStrip
        '
        resources.ApplyResources(Me.FornitoriToolStrip, "FornitoriToolStrip")
        Me.FornitoriToolStrip.Name = "FornitoriToolStrip"
        '
        'ProdottiLinea2
        '
        Me.ProdottiLinea2.Name = "ProdottiLinea2"
        resources.ApplyResources(Me.ProdottiLinea2, "ProdottiLinea2")
        Me.ProdottiLinea2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.Image = Global.IxneTo.My.Resources.Resources.youtube
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'OperatoriLiena1
        '
        Me.OperatoriLiena1.Name = "OperatoriLiena1"
        resources.ApplyResources(Me.OperatoriLiena1, "OperatoriLiena1")
        Me.OperatoriLiena1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'UtenteToolStripMenuItem
        '
        resources.ApplyResources(Me.UtenteToolStripMenuItem, "UtenteToolStripMenuItem")
        Me.UtenteToolStripMenuItem.Name = "UtenteToolStripMenuItem"
        Me.UtenteToolStripMenuItem.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'CabineButton
        '
        resources.ApplyResources(Me.CabineButton, "CabineButton")
        Me.CabineButton.Name = "CabineButton"
        Me.CabineButton.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'MacchinariButton
        '
        resources.ApplyResources(Me.MacchinariButton, "MacchinariButton")
        Me.MacchinariButton.Name = "MacchinariButton"
        '
        'OperatoriLiena2
        '
        Me.OperatoriLiena2.Name = "OperatoriLiena2"
        resources.ApplyResources(Me.OperatoriLiena2, "OperatoriLiena2")
        Me.OperatoriLiena2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'AltroLabel
        '
        resources.ApplyResources(Me.AltroLabel, "AltroLabel")
        Me.AltroLabel.Name = "AltroLabel"
        '
        'AltroLinea1
        '
        Me.AltroLinea1.Name = "AltroLinea1"
        resources.ApplyResources(Me.AltroLinea1, "AltroLinea1")
        Me.AltroLinea1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'StatisticheToolStrip
        '
        resources.ApplyResources(Me.StatisticheToolStrip, "StatisticheToolStrip")
        Me.StatisticheToolStrip.Name = "StatisticheToolStrip"
        Me.StatisticheToolStrip.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'ReminderToolStrip
        '
        resources.ApplyResources(Me.ReminderToolStrip, "ReminderToolStrip")
        Me.ReminderToolStrip.Name = "ReminderToolStrip"
        Me.ReminderToolStrip.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'NewsToolStrip
        '
        resources.ApplyResources(Me.NewsToolStrip, "NewsToolStrip")
        Me.NewsToolStrip.Name = "NewsToolStrip"
        Me.NewsToolStrip.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'AltroLinea2
        '
        Me.AltroLinea2.Name = "AltroLinea2"
        resources.ApplyResources(Me.AltroLinea2, "AltroLinea2")
        Me.AltroLinea2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'PrimaNotaLabel
        '
        Me.PrimaNotaLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.PrimaNotaLabel, "PrimaNotaLabel")
        Me.PrimaNotaLabel.Name = "PrimaNotaLabel"
        '
        'PrimaNotaSeparator
        '
        Me.PrimaNotaSeparator.Name = "PrimaNotaSeparator"
        resources.ApplyResources(Me.PrimaNotaSeparator, "PrimaNotaSeparator")
        '
        'QuadraturaButton
        '
        resources.ApplyResources(Me.QuadraturaButton, "QuadraturaButton")
        Me.QuadraturaButton.Name = "QuadraturaButton"
        '
        'MovimentiButton
        '
        resources.ApplyResources(Me.MovimentiButton, "MovimentiButton")
        Me.MovimentiButton.Name = "MovimentiButton"
        '
        'PrimaNota2Separator
        '
        Me.PrimaNota2Separator.Name = "PrimaNota2Separator"
        resources.ApplyResources(Me.PrimaNota2Separator, "PrimaNota2Separator")
        '
        'CrescitaLabel
        '
        Me.CrescitaLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.CrescitaLabel, "CrescitaLabel")
        Me.CrescitaLabel.Name = "CrescitaLabel"
        '
        'CrescitaSeparator1
        '
        Me.CrescitaSeparator1.Name = "CrescitaSeparator1"
        resources.ApplyResources(Me.CrescitaSeparator1, "CrescitaSeparator1")
        '
        'SMSCOMPBUTTON
        '
        resources.ApplyResources(Me.SMSCOMPBUTTON, "SMSCOMPBUTTON")
        Me.SMSCOMPBUTTON.Name = "SMSCOMPBUTTON"
        '
        'MarketingButton
        '
        resources.ApplyResources(Me.MarketingButton, "MarketingButton")
        Me.MarketingButton.Name = "MarketingButton"
        '
        'PresentaAmicoButton
        '
        resources.ApplyResources(Me.PresentaAmicoButton, "PresentaAmicoButton")
        Me.PresentaAmicoButton.Name = "PresentaAmicoButton"
        '
        'PuntiButton
        '
        resources.ApplyResources(Me.PuntiButton, "PuntiButton")
        Me.PuntiButton.Name = "PuntiButton"
        '
        'CouponButton
        '
        resources.ApplyResources(Me.CouponButton, "CouponButton")
        Me.CouponButton.Name = "CouponButton"
        '
        'GestRegaliButton
        '
        resources.ApplyResources(Me.GestRegaliButton, "GestRegaliButton")
        Me.GestRegaliButton.Name = "GestRegaliButton"
        '
        'addBorsStripButton
        '
        Me.addBorsStripButton.Image = Global.IxneTo.My.Resources.Resources.plus
        resources.ApplyResources(Me.addBorsStripButton, "addBorsStripButton")
        Me.addBorsStripButton.Name = "addBorsStripButton"
        '
        'GestBorsellinoButton
        '
        resources.ApplyResources(Me.GestBorsellinoButton, "GestBorsellinoButton")
        Me.GestBorsellinoButton.Name = "GestBorsellinoButton"
        '
        'campagnaButton
        '
        resources.ApplyResources(Me.campagnaButton, "campagnaButton")
        Me.campagnaButton.Name = "campagnaButton"
        '
        'IncentiviOperatoriButton
        '
        resources.ApplyResources(Me.IncentiviOperatoriButton, "IncentiviOperatoriButton")
        Me.IncentiviOperatoriButton.Name = "IncentiviOperatoriButton"
        '
        'impegniButton
        '
        resources.ApplyResources(Me.impegniButton, "impegniButton")
        Me.impegniButton.Name = "impegniButton"
        '
        'CrescitaSeparator2
        '
        Me.CrescitaSeparator2.Name = "CrescitaSeparator2"
        resources.ApplyResources(Me.CrescitaSeparator2, "CrescitaSeparator2")
        '
        'socialToolStripLabel3
        '
        resources.ApplyResources(Me.socialToolStripLabel3, "socialToolStripLabel3")
        Me.socialToolStripLabel3.Name = "socialToolStripLabel3"
        '
        'socialToolStripSeparator1
        '
        Me.socialToolStripSeparator1.Name = "socialToolStripSeparator1"
        resources.ApplyResources(Me.socialToolStripSeparator1, "socialToolStripSeparator1")
        Me.socialToolStripSeparator1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'socialCommunityTool
        '
        resources.ApplyResources(Me.socialCommunityTool, "socialCommunityTool")
        Me.socialCommunityTool.Name = "socialCommunityTool"
        '
        'SocialGalleryTool
        '
        resources.ApplyResources(Me.SocialGalleryTool, "SocialGalleryTool")
        Me.SocialGalleryTool.Name = "SocialGalleryTool"
        '
        'socialToolStripSeparator2
        '
        Me.socialToolStripSeparator2.Name = "socialToolStripSeparator2"
        resources.ApplyResources(Me.socialToolStripSeparator2, "socialToolStripSeparator2")
        Me.socialToolStripSeparator2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'AnalisiVarieToolStripLabel
        '
        resources.ApplyResources(Me.AnalisiVarieToolStripLabel, "AnalisiVarieToolStripLabel")
        Me.AnalisiVarieToolStripLabel.Name = "AnalisiVarieToolStripLabel"
        '
        'AnalisiVarieToolStripSeparator1
        '
        Me.AnalisiVarieToolStripSeparator1.Name = "AnalisiVarieToolStripSeparator1"
        resources.ApplyResources(Me.AnalisiVarieToolStripSeparator1, "AnalisiVarieToolStripSeparator1")
        '
        'AnalisiIncassiToolStripButton
        '
        resources.ApplyResources(Me.AnalisiIncassiToolStripButton, "AnalisiIncassiToolStripButton")
        Me.AnalisiIncassiToolStripButton.Name = "AnalisiIncassiToolStripButton"
        '
        'AnalisiVarieToolStripSeparator2
        '
        Me.AnalisiVarieToolStripSeparator2.Name = "AnalisiVarieToolStripSeparator2"
        resources.ApplyResources(Me.AnalisiVarieToolStripSeparator2, "AnalisiVarieToolStripSeparator2")
        '
        'StatusStrip
        '
        Me.StatusStrip.BackColor = System.Drawing.Color.GhostWhite
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.UtentInfoLabel})
        resources.ApplyResources(Me.StatusStrip, "StatusStrip")
        Me.StatusStrip.Name = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.DoubleClickEnabled = True
        resources.ApplyResources(Me.ToolStripStatusLabel, "ToolStripStatusLabel")
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        '
        'UtentInfoLabel
        '
        Me.UtentInfoLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.UtentInfoLabel.Name = "UtentInfoLabel"
        resources.ApplyResources(Me.UtentInfoLabel, "UtentInfoLabel")
        Me.UtentInfoLabel.Spring = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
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
        'Timer1
        '
        Me.Timer1.Interval = 3600000
        '
        'BackgroundWorker4
        '
        Me.BackgroundWorker4.WorkerReportsProgress = True
        Me.BackgroundWorker4.WorkerSupportsCancellation = True
        '
        'BackgroundWorker5
        '
        Me.BackgroundWorker5.WorkerReportsProgress = True
        Me.BackgroundWorker5.WorkerSupportsCancellation = True
        '
        'Timer2
        '
        Me.Timer2.Interval = 3600000
        '
        'BackgroundWorker6
        '
        Me.BackgroundWorker6.WorkerReportsProgress = True
        Me.BackgroundWorker6.WorkerSupportsCancellation = True
        '
        'macAddBackgroundWorker
        '
        Me.macAddBackgroundWorker.WorkerReportsProgress = True
        Me.macAddBackgroundWorker.WorkerSupportsCancellation = True
        '
        'Timer3
        '
        Me.Timer3.Interval = 3600000
        '
        'Home
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.DoubleBuffered = True
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "Home"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
