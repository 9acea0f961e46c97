' Builds one HTML email from the property values and sends it through an SMTP server with a user
' name and password. The constructor fills every property except FileAllegato, turning the port
' text into an Integer. sendmail then reads the properties in turn: sender and credentials come
' from Mittente and Password, and recipients and attachments come from semicolon-separated lists.
' The client and message are disposed in Finally, whatever the outcome.
Option Compare Text
Imports System.Data.SqlServerCe
Imports Google.Apis.Calendar.v3
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Common
Public Class Email
    Public Property SMTPPort As Integer
    Public Property ServerHost As String
    Public Property Destinatario As String
    Public Property Mittente As String
    Public Property Password As String
    Public Property Oggetto As String
    Public Property Testo As String
    Public Property SSL As Boolean
    Public Property FileAllegato As String
    Public Sub New()

    End Sub
    ''' <summary>
    ''' CInt throws on port text that is not numeric, such as "abc". FileAllegato is not set here,
    ''' so there are no attachments unless it is assigned after construction.
    ''' </summary>
    Public Sub New(SMTPPort As String, ServerHost As String, Destinatario As String, Mittente As String, Password As String, Oggetto As String, Testo As String, ssl As Boolean)
        Me.SMTPPort = CInt(SMTPPort)
        Me.ServerHost = ServerHost
        Me.Destinatario = Destinatario
        Me.Mittente = Mittente
        Me.Password = Password
        Me.Oggetto = Oggetto
        Me.Testo = Testo
        Me.SSL = ssl
    End Sub
    Public Sub sendmail()
        Dim Message As New MailMessage
        Dim SMTP As New SmtpClient
        Try
            Dim from As New MailAddress(Mittente)
            Dim Credentials As New Net.NetworkCredential(Mittente, Password)


            Message.From = from

            Message.IsBodyHtml = True
            Message.Body = Testo
            Message.Subject = Oggetto
            For Each dest As String In Destinatario.Split(";"c)
                If dest <> "" Then
                    Message.To.Add(dest)

                End If
            Next

            ' An unset FileAllegato is Nothing, and VB compares Nothing as equal to "", so the
            ' attachment loop is skipped.
            If FileAllegato <> "" Then
                For Each fname As String In FileAllegato.Split(";"c)
                    If fname <> "" Then
                        Dim data As New Attachment(fname)
                        Message.Attachments.Add(data)

                    End If
                Next
            End If

            SMTP.DeliveryMethod = SmtpDeliveryMethod.Network
            SMTP.Host = ServerHost
            SMTP.EnableSsl = SSL
            SMTP.UseDefaultCredentials = False

            SMTP.Credentials = Credentials
            SMTP.Port = SMTPPort
            SMTP.Send(Message)

        Catch ex As Exception

        Finally
            ' Disposal runs whether Send succeeded or threw.
            SMTP.Dispose()
            Message.Dispose()
        End Try
    End Sub
End Class
