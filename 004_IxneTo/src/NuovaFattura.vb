' Declares part of the NuovaFattura form: its panels, check boxes, buttons and print document, a
' set of grid column objects, and a few working fields for a serial port, data tables, an amount
' and a print string. The DesignerGenerated attribute marks the class as managed by the Windows
' Forms designer. Members declared WithEvents can be wired to handlers through Handles clauses,
' while the plain Dim fields hold Nothing, or zero, until assigned.
Imports SourceGrid
Imports System.Data.SqlServerCe
Imports System.Math
Imports System.Media
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Printing
Imports FatturaElettronica
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class NuovaFattura
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets other types in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents incentiviPanel As Panel
    Friend WithEvents vendutodaComboBox As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents creaFattCheckBox As CheckBox
    Friend WithEvents NonFiscaleCheckBox As CheckBox
    ''' <summary>
    ''' WithEvents lets a method bind to PrintDocument1's PrintPage event with a Handles clause.
    ''' </summary>
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents bolloPanel As Panel
    Friend WithEvents idBolloTextBox As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents totalePanel As Panel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents cassaAutomaticaCheckBox As CheckBox
    Friend WithEvents testButton As Button
    Friend WithEvents applyCouponButton As Button
    Friend WithEvents cfCheckBox As CheckBox
    Friend WithEvents couponCheckBox As CheckBox

    ''' <summary>
    ''' The column fields are separate references and stay Nothing until each is assigned a column
    ''' object.
    ''' </summary>
    Friend WithEvents Cod As DataGridViewTextBoxColumn
    Friend WithEvents Quantità As DataGridViewTextBoxColumn
    Friend WithEvents piu As DataGridViewButtonColumn
    Friend WithEvents meno As DataGridViewButtonColumn
    Friend WithEvents Descrizione As DataGridViewTextBoxColumn
    Friend WithEvents UM As DataGridViewTextBoxColumn
    Friend WithEvents Prezzo As DataGridViewTextBoxColumn
    Friend WithEvents Sconto As DataGridViewTextBoxColumn
    Friend WithEvents PrezzoTot As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Prod As DataGridViewCheckBoxColumn
    Friend WithEvents Promo As DataGridViewCheckBoxColumn
    Friend WithEvents Trattamento As DataGridViewCheckBoxColumn
    Friend WithEvents SEL As DataGridViewButtonColumn
    Friend WithEvents Ivato As DataGridViewTextBoxColumn
    Friend WithEvents op As DataGridViewTextBoxColumn
    Friend WithEvents opbtn As DataGridViewButtonColumn
    Friend WithEvents Clona As DataGridViewButtonColumn
    Friend WithEvents DEL As DataGridViewButtonColumn
    Friend WithEvents totiva As DataGridViewTextBoxColumn
    Friend WithEvents percivacol As DataGridViewTextBoxColumn
    Friend WithEvents idAcq As DataGridViewTextBoxColumn
    Friend WithEvents idApp As DataGridViewTextBoxColumn
    Friend WithEvents Lock As DataGridViewCheckBoxColumn
    Friend WithEvents idTr As DataGridViewTextBoxColumn
    Friend WithEvents idPr As DataGridViewTextBoxColumn
    Friend WithEvents scontospec As DataGridViewCheckBoxColumn
    Friend WithEvents scontomax As DataGridViewTextBoxColumn
    Friend WithEvents opid As DataGridViewTextBoxColumn
    Friend WithEvents assInc As DataGridViewCheckBoxColumn
    Friend WithEvents prezzoListino As DataGridViewTextBoxColumn

    ''' <summary>
    ''' SerialPort1 lacks WithEvents, so its DataReceived event cannot be bound with Handles and
    ''' needs AddHandler instead.
    ''' </summary>
    Dim SerialPort1 As System.IO.Ports.SerialPort
    Dim dtcod As DataTable
    ''' <summary>
    ''' Being Friend, importoPrenotazione can be set by other types in the assembly; a Decimal field
    ''' starts at 0.
    ''' </summary>
    Friend importoPrenotazione As Decimal
    Dim dtSkebby As DataTable
    ''' <summary>
    ''' stringToPrint starts as Nothing, not an empty string, until assigned.
    ''' </summary>
    Dim stringToPrint As String
End Class
