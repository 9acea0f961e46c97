<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Planner
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the component container throws,
        ' so the form's window handle and base resources are still released.
        Try
            ' When disposing is False the call comes from the finalizer, and managed components
            ' must not be touched then. The container is Nothing when the designer added no
            ' components to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Grid1 As SourceGrid.Grid
    Friend WithEvents TomorrowButton As System.Windows.Forms.Button
    Friend WithEvents YesterdayButton As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TrattamentoCombo As System.Windows.Forms.ComboBox
    Friend WithEvents CabinaCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents PrincipalePAge As System.Windows.Forms.TabPage
    Friend WithEvents DettaglioPage As System.Windows.Forms.TabPage
    Friend WithEvents Grid2 As SourceGrid.Grid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CategoriaTrattCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ImpostazioniButton As System.Windows.Forms.Button
    Friend WithEvents MacchinariCombo As System.Windows.Forms.ComboBox
    Friend WithEvents CabinePage As System.Windows.Forms.TabPage
    Friend WithEvents Grid3 As SourceGrid.Grid
    Friend WithEvents TrattamentiPage As System.Windows.Forms.TabPage
    Friend WithEvents Grid4 As SourceGrid.Grid
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Grid1Panel As System.Windows.Forms.Panel
    Friend WithEvents backPlannerButton As System.Windows.Forms.Button
    Friend WithEvents Grid5 As SourceGrid.Grid
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents haicercatolabel As System.Windows.Forms.Label
    Friend WithEvents haicercatolabelfix As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxNonCompSald As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents AvvisoIncLabel As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProgressBar2 As ProgressBar
    Friend WithEvents Label13 As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents larghezzacolonneButton As ToolStripButton
    Friend WithEvents appricoButton As ToolStripButton
    Friend WithEvents TurniButton As ToolStripButton
    Friend WithEvents FerieButton As ToolStripButton
    Friend WithEvents CabineButton As ToolStripButton
    Friend WithEvents maccButton As ToolStripButton
    Friend WithEvents sondaggiButton As ToolStripButton
    Friend WithEvents stampaPlannerButton As Button
    Friend WithEvents stampaPButton As Button
    Friend WithEvents analisiappbutton As ToolStripButton
    Friend WithEvents addIncButton As ToolStripButton
    Friend WithEvents NotificaCancButton As ToolStripButton
    Friend WithEvents AnnullaButton As Button

#Region "Variabili/Funzioni Friend"

    Friend _fLoad As Boolean = False 'mi devo ricordare se sono caricato o no, setto true nella funzione che viorate il planner
    Friend MemoryForSearch As Boolean = False 'mi serve per sapere se sto cercando un app ed ho già trovato il cliente, così non mi chiede più se ricordarlo quando clicco sulla cella che occorrerebbe per il cliente
    Friend AskForMemory As Boolean = True 'non mi deve mai chiedere di salvare il cliente dopo che ho già cercato?!

    Private WithEvents ImgList As New ImageList

    Friend idClienteMemory As Integer = 0 'se so che avevo già cercato e so che il cliente che mi interessa è questo allora non devo mostrare la maschera che mi dà tempo di decidere chi cercare, mi viene utile anche per iniziare subito l'appuntamento dell'utente senza dovermmi dire minimamente che lo sto facendo
    Friend idTrattamentoMemory As Integer = 0 'idem sopra ma con il trattamento che hai cliccato
    Friend CreateAppClose As Boolean = False 'mi serve sapere se la maschera che crea un appuntamento senza date precise è aperta o no

    ''' <summary>
    ''' These initializers run when the form is constructed, before InitializeComponent, so the UI
    ''' culture at that moment decides the language of these texts for the life of the form.
    ''' </summary>
    Dim war1 As String = My.Resources.Resources.planner_01
    Dim title As String = My.Resources.Resources.planner_02
    Dim _addpren As String = My.Resources.Resources.planner_03
    Dim _sonole As String = My.Resources.Resources.planner_04

    ''' <summary>
    ''' This collection and the ID collection and contiguous-appointment tables further down start
    ''' as Nothing, unlike the DataTables and Collection created with New, so they need a Nothing
    ''' check before use.
    ''' </summary>
    Friend appCollection As Collection = Nothing
    Friend AppuntamentoDaSpostare As Appuntamento = Nothing 'se rimango Nothing allora posso (quasi) finire normalmente, se è diverso dovrò cambiare colore a appDaSpost quando clicco ed eventualmente spostarlo nella funzione func_selectcells, con startClippedAppo
    Friend idTrMot As Integer = 0
    Friend idCatTrMot As Integer = 0
    Friend idCabMot As Integer = 0
    Private enterPageCounter As Integer = 0
    Friend dtContiguiApp As DataTable = Nothing

#End Region

#Region "Varie/no funzione/da implementare"

    Friend _totalReset As Boolean = True

    Friend minCustom As Integer = 0
    Private dtColonne As DataTable 'la popolo solo all'inizio

#End Region

#Region "Info on Clienti e appuntamenti da pagare"

    ''' <summary>
    ''' Created empty rather than left Nothing, so code reading these tables before they are filled
    ''' sees zero rows instead of a null reference.
    ''' </summary>
    Dim dtChiDevePagare As New DataTable
    Dim dtChiDevePagareParz As New DataTable 'serve per stampa solo giorno corrente

#Region "Ricordami Cliente/Trattamento e App"

    Dim collClientiGiorn As New Collection

#End Region

#End Region

#Region "Functions/Procedures Friend"

    Private oneMessage As Boolean = False

#Region "Collection/DataTable of ID"
    Private collIDByp As Collection = Nothing
#End Region

#Region "AppuntamentiContigui"

    Friend dtAppuntamentiContiguiOrdinati As DataTable = Nothing

#End Region

#End Region

End Class
