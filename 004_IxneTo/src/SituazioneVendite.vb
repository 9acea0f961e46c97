' Holds the designer-managed part of the SituazioneVendite form: its child controls, three
' BackgroundWorker components with two progress bars, form-level state fields, the constructor and
' the Dispose override. The controls are WithEvents fields, so handlers declared with Handles
' clauses can attach to them. Field initializers run when the form is created, after the base Form
' constructor and before InitializeComponent. That means both DataTables filled at construction
' are loaded before any control exists.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class SituazioneVendite
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Form Dispose run even if disposing the component container
        ' throws, so the form's own resources are still released.
        Try
            ' disposing is False when called from the finalizer, where managed objects must not be
            ' touched. components stays Nothing when the designer created no non-control
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents NonSaldatiCheck As System.Windows.Forms.CheckBox
    Friend WithEvents RicercaRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RicercaGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TuttiRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents AnnullaButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CognomeText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImmediataCheck As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxNonCompSald As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents LabelIncTot As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AvvisoIncLabel As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents visAllCheck As CheckBox
    Friend WithEvents printButton As Button
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents promoComboBox As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label10 As Label
    Friend WithEvents trattComboBox As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents categoriaTrattComboBox As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents soloPrRadioButton As RadioButton
    Friend WithEvents soloTrRadioButton As RadioButton
    Friend WithEvents entrambiRadioButton As RadioButton
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents AllRadio As RadioButton
    Friend WithEvents Mesi8Radio As RadioButton
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents prodRadioButton As RadioButton
    Friend WithEvents LabelTotali As Label
    Friend WithEvents prodPanel As Panel
    Friend WithEvents prodGroup As GroupBox
    Friend WithEvents prodComboBox As ComboBox
    Friend WithEvents insolutiCheckBox As CheckBox

    ''' <summary>
    ''' UseColumnTextForButtonValue makes every cell in the column show the column's Text rather
    ''' than a cell value. With Fill sizing, a FillWeight of 60 gives the column 60% of the width of
    ''' a column with the default weight of 100.
    ''' </summary>
    Dim colVisual As New DataGridViewButtonColumn With {.Name = "VIS", .FillWeight = 60, .HeaderText = "", .Text = My.Resources.situazionevendite_02, .UseColumnTextForButtonValue = True}
    Dim col As New DataGridViewButtonColumn With {.Name = "Mod", .FillWeight = 60, .HeaderText = "", .Text = My.Resources.situazionevendite_01, .UseColumnTextForButtonValue = True}
    Dim newCol As New DataGridViewButtonColumn With {.Name = "Storia", .FillWeight = 60, .HeaderText = "", .Text = My.Resources.situazionevendite_03, .UseColumnTextForButtonValue = True}
    ''' <summary>
    ''' This label is a literal string, while the other three button columns take their text from
    ''' resources.
    ''' </summary>
    Dim stornaCol As New DataGridViewButtonColumn With {.Name = "stornaBtn", .FillWeight = 60, .HeaderText = "", .Text = "Storna saldo residuo", .UseColumnTextForButtonValue = True}
    ''' <summary>
    ''' Starts False; nothing in this part of the class changes it.
    ''' </summary>
    Friend lockLoad As Boolean = False
    ''' <summary>
    ''' Runs during construction, before InitializeComponent. An exception from this call propagates
    ''' out of New, and the form is not created.
    ''' </summary>
    Friend _dtDaNot As DataTable = ControllaClientiDaNotificare(False)
    ''' <summary>
    ''' Filled at construction, unlike dtAll on the next line, which starts as Nothing and must be
    ''' checked before use.
    ''' </summary>
    Dim _dtAll As DataTable = returnDtAll()
    Dim dtAll As DataTable = Nothing
    Friend _ClienteCaricato As Cliente
    Friend clSel As Boolean = True
    ''' <summary>
    ''' These tables start with no columns or rows until something fills them.
    ''' </summary>
    Dim dtVendite2 As New DataTable
    Dim dtVenditeParziali2 As New DataTable
    Dim war1 As String = My.Resources.situazionevendite_24
    Dim formload As Boolean = False
    Dim _bloccaRefreshTrattCombo As Boolean = False

    ''' <summary>
    ''' Until InitializeComponent runs, every control field above is Nothing, so no code may touch
    ''' the controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
