' Part of the Home form: it loads warning and label strings from the resources when the form is
' created, keeps two backup flags that other code in the assembly can set, and prepares a
' background thread for RunAllFixs without starting it; the constructor builds the form's controls
' and Dispose releases them.
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports System.Management
Imports Microsoft.Win32
Imports System.Net.Mime.MediaTypeNames

Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Web.HttpUtility
Imports RicherTextBox
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports System.Drawing.Drawing2D
Imports Google.Apis.Util.Store
Imports System.ComponentModel

Partial Public Class Home
    Inherits System.Windows.Forms.Form

#Region "Variabili"

    ''' <summary>
    ''' The two resource strings are joined with a CRLF, so the text shows on two lines.
    ''' </summary>
    Private _trattString As String = My.Resources.home_1 & vbCrLf & My.Resources.home_2
    Private _utenteWarning As String = My.Resources.home_3
    Private _internetWarning As String = My.Resources.home_4
    Private _str1 As String = My.Resources.home_5
    Private _centro As String = My.Resources.home_6
    Private _adm As String = My.Resources.home_7
    Private _oper As String = My.Resources.home_8
    Private _piva As String = My.Resources.home_9

    ''' <summary>
    ''' Both flags start False, and Friend lets other classes in the assembly change them.
    ''' </summary>
    Friend noBackup As Boolean = False
    Friend scadutoBackupCloud As Boolean = False

    ''''''''''''''''''''' HOME PAGE/TILE ''''''''''''''''''''''''

    Dim nNot As Integer = 0

    ' Gestione "Fix" in esecuzione all'avvio di IxneTo
    Private fixThd As New System.Threading.Thread(AddressOf RunAllFixs) With {
            .IsBackground = True, .Name = "IxneTo Fix Thread"}

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The check skips components when it is Nothing, and nothing here is released when
            ' Dispose comes from a finalizer.
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            ' Finally makes sure the base Form is still disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
