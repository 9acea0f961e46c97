' Builds and sends one HTML email over SMTP from values set on the properties beforehand: sender
' address and password, recipient, optional CC and attachment, server, port and SSL flag.
' InviaMail reads them only when it runs, so they must be set before it is called.
Option Compare Text
Imports System.Net.Mail

Public Class EmailCustomer
    Public Property MailMittente As String
    Public Property PassMittente As String
    Public Property MailDestinatario As String
    Public Property MailCc As String
    Public Property TestoMail As String
    Public Property OggettoMail As String
    Public Property FileAllegato As String
    Public Property SmtpServer As String
    Public Property SmtpPort As String
    Public Property SmtpUseSSL As Boolean

    Public Sub New()
        MailDestinatario = ""
        MailCc = ""
        SmtpPort = "25"
        SmtpUseSSL = False
    End Sub
    Public Sub InviaMail()
        ' SmtpPort is kept as text; CInt throws here if it is not numeric, before any message is
        ' built.
        Dim smtp As New SmtpClient(SmtpServer, CInt(SmtpPort))
        Dim mail As New MailMessage
        smtp.Credentials = New Net.NetworkCredential(MailMittente, PassMittente)

        smtp.EnableSsl = SmtpUseSSL

        mail = New MailMessage

        mail.From = New MailAddress(MailMittente)
        mail.To.Add(MailDestinatario)
        ' In Visual Basic a Nothing string also equals "", so an unset CC or attachment is skipped
        ' too.
        If Not MailCc = "" Then
            mail.CC.Add(MailCc)
        End If

        mail.Subject = OggettoMail
        mail.Body = TestoMail
        mail.IsBodyHtml = True

        If Not FileAllegato = "" Then
            Dim allegato As New Attachment(FileAllegato)
            mail.Attachments.Add(allegato)
        End If

        ' Finally releases the message, with its attachment file handle, and the client even when
        ' Send throws.
        Try
            smtp.Send(mail)
        Finally
            mail.Dispose()
            smtp.Dispose()
        End Try
    End Sub
End Class
