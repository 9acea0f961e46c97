' Keeps the form's state (an id, a Cliente instance, a discount value and four resource strings),
' builds the designer controls in the constructor, and releases them on disposal.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms

Partial Public Class ModCliente
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form

	Friend id As Integer = 0
	Friend x As New Cliente
	Dim scontoValue As Integer = 0
	''' <summary>
	''' A space is appended so text concatenated after this string stays separated.
	''' </summary>
	Dim WarCliente1 As String = My.Resources.nuovocliente_01 + " "
	Dim WarCliente2 As String = My.Resources.nuovocliente_02
	Dim wardata As String = My.Resources.nuovocliente_03
	Dim war1900 As String = My.Resources.nuovocliente_04

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form override dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is always released, even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
