' Designer half of the Movimenti form: its disposal, plus form-lifetime fields holding a
' Movimento, two grid button columns and counters kept between calls.
Imports Google.Apis.Calendar.v3
Imports System.Data.SqlClient
Imports SourceGrid
Imports SourceGrid.Cells.Controllers
Imports SourceGrid.Cells


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Movimenti
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing and is only released on an explicit Dispose, not during
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is released even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim _m As New Movimento
    Dim _loadf As Boolean = False
    ''' <summary>
    ''' UseColumnTextForButtonValue shows Text on every button instead of a cell value; FillWeight
    ''' is relative to other fill columns.
    ''' </summary>
    Dim _delButn As New DataGridViewButtonColumn() With {.Name = "DEL", .HeaderText = "", .UseColumnTextForButtonValue = True, .Text = "Elimina", .FillWeight = 60}
    Dim _modButn As New DataGridViewButtonColumn() With {.Name = "MOD", .HeaderText = "", .UseColumnTextForButtonValue = True, .Text = "Modifica", .FillWeight = 60}

    Dim strFormat As StringFormat
    Dim arrColumnLefts As New ArrayList
    Dim arrColumnWidths As New ArrayList
    Dim iCellHeight As Integer = 0
    Dim iTotalWidth As Integer = 0
    Dim iRow As Integer = 0
    Dim bFirstPage As Boolean = False
    Dim bNewPage As Boolean = False
    Dim iHeaderHeight As Integer = 0
    Private _formShown As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
