Partial Class Home
    Inherits System.Windows.Forms.Form

    Friend WithEvents FerieButton As ToolStripButton
    Friend WithEvents TurniButton As ToolStripButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents VenditeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PromemoriaAppButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CouponButton As ToolStripButton
    Friend WithEvents GestRegaliButton As ToolStripButton
    Friend WithEvents GestBorsellinoButton As ToolStripButton
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents VistaSettButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AggiornaIxneToToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AnalisiVarieToolStripLabel As ToolStripLabel
    Friend WithEvents AnalisiVarieToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents AnalisiIncassiToolStripButton As ToolStripButton
    Friend WithEvents AnalisiVarieToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents campagnaButton As ToolStripButton
    Friend WithEvents AssistenzaToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ScaricaTeamViewerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AssistenzaTecnicaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrenotazioniWebButton As ToolStripButton
    Friend WithEvents BackgroundWorker5 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker6 As System.ComponentModel.BackgroundWorker
    Friend WithEvents SwitchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IncentiviOperatoriButton As ToolStripButton
    Friend WithEvents BackgroundWorker7 As System.ComponentModel.BackgroundWorker
    Friend WithEvents impegniButton As ToolStripButton
    Friend WithEvents CentriToolStrip As ToolStripButton
    Friend WithEvents fichesButton As ToolStripButton
    Friend WithEvents ArriviDirettiButton As ToolStripButton
    Friend WithEvents StampaStoricoSmsGiornataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents gestPrevButton As ToolStripButton
    Friend WithEvents macAddBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents nuovoIncToolStripButton As ToolStripButton
    Friend WithEvents AddClToolStripButton As ToolStripButton
    Friend WithEvents addBorsStripButton As ToolStripButton
    Friend WithEvents Timer3 As Timer
End Class
