' Declares the controls of a Windows Forms window built around one tab control whose pages hold
' data grids, date pickers, combo boxes, check boxes, text boxes, a chart and a SourceGrid grid,
' together with four form-level fields. The constructor runs InitializeComponent, which creates
' and lays out these controls. Dispose releases the components container before handing over to
' the base form.
Imports SourceGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class analisiIncassi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control visible across the assembly, and WithEvents lets methods declared
    ''' with Handles attach to its events; reassigning one of these fields moves those handlers to
    ''' the new instance.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents incPerOpTabPage As TabPage
    Friend WithEvents incPerTrattamentiTabPage As TabPage
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents AnnullaButton As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents DateTimePicker2 As DateTimePicker
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents DataGridView4 As DataGridView
    Friend WithEvents prodottiTabPage As TabPage
    Friend WithEvents DataGridView5 As DataGridView
    Friend WithEvents Button2 As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents DataGridView6 As DataGridView
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents arriviDirettiPage As TabPage
    ''' <summary>
    ''' This is the one control typed from the SourceGrid library rather than standard Windows
    ''' Forms, so the Imports at the top is what lets the short names resolve.
    ''' </summary>
    Friend WithEvents Grid2 As SourceGrid.Grid
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TotaleRealeTextBox As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents bancomatTextBox As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents cartaTextBox As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents contantiTextBox As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents amiciTextBox As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents DataGridView7 As DataGridView
    Friend WithEvents entrateTextBox As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents DataGridView8 As DataGridView
    Friend WithEvents totProdText As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents DataGridView9 As DataGridView
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents Label20 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents DataGridView10 As DataGridView
    Friend WithEvents Label21 As Label
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents DataGridView11 As DataGridView
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents DataGridView12 As DataGridView
    Friend WithEvents contaCheckBox As CheckBox
    Friend WithEvents assAppLiberiButton As Button
    Friend WithEvents trattOpTabPage As TabPage
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents DataGridView13 As DataGridView
    Friend WithEvents Label3 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Label23 As Label
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents promoCheckBox As CheckBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label26 As Label

    ''' <summary>
    ''' Dim at class level makes these fields Private; their initializers run inside the constructor
    ''' before InitializeComponent, so the ToolTip, the collection and the flag are ready when the
    ''' first line of the constructor body executes.
    ''' </summary>
    Dim tt As New ToolTip
    Dim dtIntervallo As DataTable
    ''' <summary>
    ''' Starts True on every new instance and keeps that value until some other method changes it.
    ''' </summary>
    Dim firststart As Boolean = True
    Dim collectionCl As New Collection

    ''' <summary>
    ''' InitializeComponent must run before any control field is read, since until then every
    ''' control declared above is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base form is disposed even if disposing the components
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone; components can also be Nothing if no designer component was ever added
            ' to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
