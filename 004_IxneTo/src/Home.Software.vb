' Exports a send log to an Excel file, opens a quotes child window, runs two data repairs on the
' Trattamento table, finds the SMS gateway IP from a stored MAC address in a background worker,
' and checks for updates through a web service. The Software class holds an ID, name, version and
' target sector. The Update module builds one shared instance from the running assembly's version.
' Option Compare Text makes every string comparison below case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Net.Mail
Imports System.ComponentModel

Imports GestioneScheduler
Imports GestioneSms
Imports OfficeOpenXml
Imports System.Security
Imports System.Data.SqlServerCe

Partial Public Class Home

    

#Region "Controlli"

    ''' <summary>
    ''' Adds a readable ModuloString column holding the resource text for each row's modulo value,
    ''' saves the table to an .xlsx file on the desktop and opens it. A modulo value matched by no
    ''' branch leaves that cell empty.
    ''' </summary>
    Private Sub StampaStoricoSmsGiornataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaStoricoSmsGiornataToolStripMenuItem.Click
        Try
            Dim dtInvii As DataTable = New LogInvii().dtInvii()
            dtInvii.Columns.Add("ModuloString", GetType(System.String))
            For Each r As DataRow In dtInvii.Rows
                Dim modulo As LogInvii.ModuloLogInvii = CType(r("modulo"), LogInvii.ModuloLogInvii)
                If modulo = LogInvii.ModuloLogInvii.Compleanno Then
                    r("ModuloString") = My.Resources.Resources.impostazioni_11
                ElseIf modulo = LogInvii.ModuloLogInvii.coupon Then
                    r("ModuloString") = My.Resources.Resources.impostazioni_12
                ElseIf modulo = LogInvii.ModuloLogInvii.fornitore Then
                    r("ModuloString") = My.Resources.Resources.impostazioni_13
                ElseIf modulo = LogInvii.ModuloLogInvii.Generale Then
                    r("ModuloString") = My.Resources.Resources.impostazioni_14
                ElseIf modulo = LogInvii.ModuloLogInvii.Marketing Then
                    r("ModuloString") = My.Resources.Resources.impostazioni_15
                ElseIf modulo = LogInvii.ModuloLogInvii.ModuloPunti Then
                    r("ModuloString") = My.Resources.Resources.impostazioni_16
                ElseIf modulo = LogInvii.ModuloLogInvii.regali Then
                    r("ModuloString") = My.Resources.Resources.impostazioni_17
                ElseIf modulo = LogInvii.ModuloLogInvii.ReminderApp Then
                    r("ModuloString") = My.Resources.Resources.impostazioni_18
                ElseIf modulo = LogInvii.ModuloLogInvii.RiepilogoApp Then
                    r("ModuloString") = My.Resources.Resources.impostazioni_19

                End If
            Next
            Using exc = New ExcelPackage
            Dim ws = exc.Workbook.Worksheets.Add("1")
            ' ID and modulo are removed only after the loop, because the mapping reads modulo.
            dtInvii.Columns.Remove(dtInvii.Columns("ID"))
            dtInvii.Columns.Remove(dtInvii.Columns("modulo"))
            dtInvii.Columns("ModuloString").Caption = "Modulo agg."
            ws.Cells("A1").LoadFromDataTable(dtInvii.DefaultView.ToTable, True)
            ' Only the first five header cells are bolded, so any columns past the fifth keep
            ' normal weight.
            ws.Cells(1, 1, 1, 5).Style.Font.Bold = True
            ' Applies the date format to the whole first column, header row included.
            ws.Cells(1, 1, ws.Dimension.Rows, 1).Style.Numberformat.Format = "dd-mm-yyyy"
            ws.Cells.AutoFitColumns()
            ' Slashes and backslashes in the short date are swapped for hyphens so the date can
            ' sit in a file name. For example, a date shown with "/" separators gets "-"
            ' separators instead.
            Dim f = New FileInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "log_invii" & Now.ToShortDateString.Replace("\", "-").Replace("/", "-") & ".xlsx"))
            exc.SaveAs(f)
            Process.Start(f.FullName)
            End Using
        Catch ex As Exception
            ' Every exception from the load, the mapping or the save goes to Stack.CatchError.
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub gestPrevButton_Click(sender As Object, e As EventArgs) Handles gestPrevButton.Click
        gestPreventivi.MdiParent = Me
        gestPreventivi.Show()
    End Sub

    ''' <summary>
    ''' Runs the repairs in order. If the first throws, the second is skipped, and the error is
    ''' swallowed without being reported.
    ''' </summary>
    Private Sub RunAllFixs()
        Try
            fixTypeNull()
            fixDelSpecialTratt()
        Catch
        End Try
    End Sub

    Public Sub fixTypeNull()
        Dim q As New SQLQuery
        ' Copies each row's version value into type where type is null.
        q.EseguiNonQuery("update Trattamento set type=version where type is null")
    End Sub

    Public Sub fixDelSpecialTratt()
        Dim q As New SQLQuery
        ' Sets DEL to the text 'False' on every row whose Super holds 'True'.
        q.EseguiNonQuery("update Trattamento set DEL='False' where Super='True'")
    End Sub

#End Region

End Class

Partial Public Class Home
    Inherits Form

    ''' <summary>
    ''' Does nothing when no gateway IP is set. Otherwise it calls returnIP with macBackup again and
    ''' again until an address comes back, saves it as GatewaySmsIP and reports progress 100 once.
    ''' </summary>
    Private Sub macAddBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles macAddBackgroundWorker.DoWork
        If (ModuloImpostazioni.GatewaySmsIP = String.Empty) Then Exit Sub

        Dim ipv4 As String = String.Empty
        While (ipv4 = String.Empty)
            ipv4 = MacAddressResolution.MacAddressResolution.returnIP(ModuloImpostazioni.macBackup)
            If ipv4 <> String.Empty Then
                ModuloImpostazioni.GatewaySmsIP = ipv4
                macAddBackgroundWorker.ReportProgress(100)
            End If
        End While
    End Sub

End Class

Public Class Software
    ''' <summary>
    ''' Each value is given explicitly as 0, 1 or 2, so the stored numbers stay fixed even if the
    ''' names are reordered.
    ''' </summary>
    Public Enum DestinatarioSoftware
        CentriEsteticiSpa = 0
        Parrucchieri = 1
        Toilettatura = 2
    End Enum

    Private _ID As Integer
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property

    Private _NomeSoft As String
    Public Property NomeSoft() As String
        Get
            Return _NomeSoft
        End Get
        Set(ByVal value As String)
            _NomeSoft = value
        End Set
    End Property

    Private _Version As String
    Public Property Version() As String
        Get
            Return _Version
        End Get
        Set(ByVal value As String)
            _Version = value
        End Set
    End Property

    Private _Destination As DestinatarioSoftware
    Public Property Destination() As DestinatarioSoftware
        Get
            Return _Destination
        End Get
        Set(ByVal value As DestinatarioSoftware)
            _Destination = value
        End Set
    End Property

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Sets each field through its property, in the same order as the parameters.
    ''' </summary>
    Public Sub New(ByVal ID As Integer, ByVal nome As String, ByVal ver As String, ByVal dest As DestinatarioSoftware)
        Me.ID = ID
        Me.NomeSoft = nome
        Me.Version = ver
        Me.Destination = dest
    End Sub

    Function CheckUpdate() As Boolean
        Dim res As Boolean = False
        Dim wsem As New CalvoDor.Service
        wsem.Credentials = New System.Net.NetworkCredential("SERVICE_USERNAME", "SERVICE_PASSWORD")
        If Me.Version <> wsem.LeggiUltimaVersioneSoftware(Me.ID) Then
            res = True
        End If
        Return res
    End Function
End Class

Module Update
    Public SW As New Software(8, "IxneTo", My.Application.Info.Version.ToString, Software.DestinatarioSoftware.CentriEsteticiSpa)
End Module
