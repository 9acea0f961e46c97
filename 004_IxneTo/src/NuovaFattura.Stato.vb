Imports System.ComponentModel
Imports System.Data.SqlServerCe

Partial Public Class NuovaFattura
    Inherits System.Windows.Forms.Form

    Dim formShownComplete As Boolean = False
    Dim tt As ToolTip = New ToolTip With {
        .IsBalloon = True,
        .BackColor = Color.LightGoldenrodYellow
        }

    Dim ImpostaLabel As New System.Windows.Forms.Label
    Dim ImpostaText As New System.Windows.Forms.TextBox

    Friend edit As Boolean = False

    Friend Acq As New Acq
    Friend app As New Appuntamento
    Friend accorpa As Boolean = False 'diventa true se sto inserendo da un pagamento di fatture accorpate

    Friend TrattamentoCaricatoDaNotifica As New Collection
    Friend idDiPartenzaImmediata As Integer = 0 '0 fa capire che non deve partire subito

    Friend insolutiBool As Boolean = False
    Dim idDiPartenzaImmediataBackup As Integer = 0 'during loading in part one, idDiPartenzaImmediata will be set = 0 in order to permit a correct form load. but it will change immediately after load: so a backup var is mandatory

    Dim borselliniDaCuiSièScalato As New Collection

#Region "language"

    ''' <summary>
    ''' These texts are read once at construction, so a culture change after the form exists is not
    ''' reflected.
    ''' </summary>
    Dim war1 As String = My.Resources.nuovafattura_01
    Dim war2 As String = My.Resources.nuovafattura_02
    Dim war3 As String = My.Resources.nuovafattura_03
    Dim war4 As String = My.Resources.nuovafattura_04
    Dim war5 As String = My.Resources.nuovafattura_05
    Dim war6 As String = My.Resources.nuovafattura_06
    Dim war7 As String = My.Resources.nuovafattura_07
    Dim war8 As String = My.Resources.nuovafattura_08
    Dim war9 As String = My.Resources.nuovafattura_09
    Dim war10 As String = My.Resources.nuovafattura_10
    Dim war11 As String = My.Resources.nuovafattura_11
    Dim war12 As String = My.Resources.nuovafattura_12

    Dim _ok As String = My.Resources.nuovafattura_13
    Dim _fatt As String = My.Resources.nuovafattura_14
    Dim _agg As String = My.Resources.nuovafattura_15
    Dim _diCui As String = My.Resources.nuovafattura_16

    Dim itemCombo1 As String = My.Resources.nuovafattura_17
    Dim itemCombo2 As String = My.Resources.nuovafattura_18
    Dim itemCombo3 As String = My.Resources.nuovafattura_19

    Dim _acquisto As String = My.Resources.nuovafattura_20

    Dim _ass As String = My.Resources.nuovafattura_21
    Dim _nonAss As String = My.Resources.nuovafattura_22

#End Region

    Dim x As New Cliente

    ''' <summary>
    ''' Both tables are loaded when the form object is created, before the constructor body and
    ''' InitializeComponent run, so constructing this form queries the database twice.
    ''' </summary>
    Dim dtTr As DataTable = New Trattamento().ReturnDTAll("main") 'per la combo e editincell
    Dim _dtTrattamenti As DataTable = New Trattamento().ReturnDTAll("main") 'per la scelta editincell
    Friend _compilaGrid As Boolean = False

    ''' <summary>
    ''' Whole-number percentage only; fractions cannot be stored here.
    ''' </summary>
    Dim _percSconto As Integer = 0

    Public Sub New()

        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally lets the base form release its handle even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
