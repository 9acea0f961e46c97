' Partial form class that disposes its designer components and holds per-instance state: flags, an
' Appuntamento reference, two DataTables and message strings read from resources. Field
' initializers run when the form is constructed, before InitializeComponent in New, so each
' instance loads its resources and tables once.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateApp
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False (finalizer path), managed components are left untouched;
            ' components stays Nothing if the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel3 As Panel
    Friend WithEvents appPresoDaComboBox As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents googleCheckBox As CheckBox

    ''' <summary>
    ''' Edit starts False and _AppDaSpostare starts Nothing, so a new form is in neither state until
    ''' code in the assembly sets these Friend fields.
    ''' </summary>
    Friend Edit As Boolean = False
    Friend _AppDaSpostare As Appuntamento = Nothing
    Friend dtContigui As DataTable = newDTcontigui()

    Dim war1 As String = My.Resources.createapp_01
    Dim war2 As String = My.Resources.createapp_02
    Dim war3 As String = My.Resources.createapp_03
    Dim war4 As String = My.Resources.createapp_04
    Dim war5 As String = My.Resources.createapp_05
    ''' <summary>
    ''' The leading and trailing spaces let these pieces be joined around inserted values without
    ''' adding separators.
    ''' </summary>
    Dim dialog1 As String = My.Resources.createapp_06 & " "
    Dim dialog2 As String = " " & My.Resources.createapp_07 & " "
    Dim dialog3 As String = " " & My.Resources.createapp_08
    Dim dialog4 As String = My.Resources.createapp_09
    Dim dialog5 As String = My.Resources.createapp_10
    Dim dialog6 As String = My.Resources.createapp_11
    Dim dialog7 As String = " " & My.Resources.createapp_12 & " "
    Dim dialog8 As String = " " & My.Resources.createapp_13 & " "
    Dim dialog9 As String = " " & My.Resources.createapp_14
    Dim _ok1 As String = My.Resources.createapp_15
    Dim _min As String = " " & My.Resources.createapp_16

    Private memoryForCabina As Integer = 0
    Dim TrattamentoInCombo As Trattamento

    Private TrComboChange As Boolean = True

    Private indexColl As Integer = 0

    Private idAcqDaValidare As Integer = 0

    Private idDaVAl As Integer = 0

    Friend ShowInsEInc As Boolean = True

    Private totBorsellino As Decimal = 0

    Private dtanimali As DataTable = New animale().returndt("")

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
