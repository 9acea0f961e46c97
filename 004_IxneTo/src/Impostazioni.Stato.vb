' Loads the form's message texts from the project resources into fields when an instance is
' created, builds its controls in the constructor, and frees the designer's component container
' when the form is disposed.
Partial Public Class Impostazioni
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form

    Private _warIVA As String = My.Resources.impostazioni_01
    Private _warRiavv As String = My.Resources.impostazioni_02
    Private _conf As String = My.Resources.impostazioni_03
    Private _warAna As String = My.Resources.impostazioni_04
    Private _warAttErr As String = My.Resources.impostazioni_05
    Private _anotherCod As String = My.Resources.impostazioni_06
    Private _riavvio As String = My.Resources.impostazioni_07
    Private _contqsce As String = My.Resources.impostazioni_08
    Private _giaattivo As String = My.Resources.impostazioni_09

    ''' <summary>
    ''' Field initializers have already run by this point, so the resource texts are set before the
    ''' controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit Dispose, not during finalization, and
            ' is skipped when it is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form still releases its resources if disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
