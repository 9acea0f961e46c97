' Declares part of a Windows Forms class: the controls it holds (paired radio buttons with si and
' no names, combo boxes, text boxes, labels, panels and a group box) and a reference to a parent
' form. Code elsewhere in the partial class creates these controls and handles their events, so
' these fields are the state shared across its parts.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Util.Store
Imports Google.Apis.Services
Imports Newtonsoft.Json
Imports System.Web

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ModCliente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In the designer pattern, this container collects non-visual components so they can be
    ''' disposed along with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the fields are declared WithEvents, methods with a Handles clause in any part of the
    ''' class receive their events, and assigning a new control to a field moves those handlers to
    ''' it.
    ''' </summary>
    Friend WithEvents noCremaVisoRadioButton As Windows.Forms.RadioButton
    Friend WithEvents Label62 As Windows.Forms.Label
    Friend WithEvents Panel14 As Windows.Forms.Panel
    Friend WithEvents cremaCorpoTextBox As Windows.Forms.TextBox
    Friend WithEvents siCremaCorpoRadioButton As Windows.Forms.RadioButton
    Friend WithEvents noCremaCorpoRadioButton As Windows.Forms.RadioButton
    Friend WithEvents Label61 As Windows.Forms.Label
    Friend WithEvents GroupBox20 As Windows.Forms.GroupBox
    ''' <summary>
    ''' Windows Forms treats radio buttons that share one parent container as a single exclusive
    ''' group, so each si/no pair needs its own panel to keep its choice independent of the other
    ''' pairs.
    ''' </summary>
    Friend WithEvents Panel6 As Windows.Forms.Panel
    Friend WithEvents sportNo As Windows.Forms.RadioButton
    Friend WithEvents sportSi As Windows.Forms.RadioButton
    Friend WithEvents Label43 As Windows.Forms.Label
    Friend WithEvents intestinoComboBox As Windows.Forms.ComboBox
    Friend WithEvents Panel7 As Windows.Forms.Panel
    Friend WithEvents Label56 As Windows.Forms.Label
    Friend WithEvents qtaAcquaText As Windows.Forms.TextBox
    Friend WithEvents Label57 As Windows.Forms.Label
    Friend WithEvents diuresiTextBox As Windows.Forms.TextBox
    Friend WithEvents Label38 As Windows.Forms.Label
    Friend WithEvents Label60 As Windows.Forms.Label
    Friend WithEvents Panel9 As Windows.Forms.Panel
    Friend WithEvents menopausaNo As Windows.Forms.RadioButton
    Friend WithEvents menopausaSi As Windows.Forms.RadioButton
    Friend WithEvents Label40 As Windows.Forms.Label
    Friend WithEvents Panel17 As Windows.Forms.Panel
    Friend WithEvents celluliteComboBox As Windows.Forms.ComboBox
    Friend WithEvents celluliteNoRadioButton As Windows.Forms.RadioButton
    Friend WithEvents celluliteSiRadioButton As Windows.Forms.RadioButton
    Friend WithEvents Label58 As Windows.Forms.Label
    Friend WithEvents Label59 As Windows.Forms.Label
    Friend WithEvents Panel10 As Windows.Forms.Panel
    Friend WithEvents cicloIrregolareNo As Windows.Forms.RadioButton
    Friend WithEvents cicloIrregolaresi As Windows.Forms.RadioButton
    Friend WithEvents Label41 As Windows.Forms.Label
    Friend WithEvents Panel19 As Windows.Forms.Panel
    Friend WithEvents Label37 As Windows.Forms.Label
    Friend WithEvents RadioButton1 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As Windows.Forms.RadioButton
    Friend WithEvents Panel11 As Windows.Forms.Panel
    Friend WithEvents anticoncezionaliNo As Windows.Forms.RadioButton
    Friend WithEvents anticoncezionaliSi As Windows.Forms.RadioButton
    Friend WithEvents Label42 As Windows.Forms.Label
    Friend WithEvents covidPanel As Windows.Forms.Panel
    Friend WithEvents noCovidRadioButton As Windows.Forms.RadioButton
    Friend WithEvents siCovidRadioButton As Windows.Forms.RadioButton
    Friend WithEvents Label72 As Windows.Forms.Label

#Region "DICHIARAZIONI"

    ''' <summary>
    ''' Declared As Object, so any member accessed through it is resolved only at run time, and a
    ''' wrong member name fails then rather than at compile time.
    ''' </summary>
    Friend FormPadre As Object
#End Region

End Class
