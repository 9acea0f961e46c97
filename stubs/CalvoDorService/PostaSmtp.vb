' Stands in for an SMTP server: accepts every message on 127.0.0.1 and keeps each one, as received,
' in a .eml file of the given folder.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public Module PostaSmtp

    Public Sub Avvia(porta As Integer, cartella As String)
        Dim l As New TcpListener(IPAddress.Loopback, porta)
        l.Start()
        Dim t As New Threading.Thread(Sub()
                                          Do
                                              Dim c = l.AcceptTcpClient()
                                              Threading.ThreadPool.QueueUserWorkItem(Sub() Sessione(c, cartella))
                                          Loop
                                      End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Sessione(c As TcpClient, cartella As String)
        Try
            Using s = c.GetStream(), r As New StreamReader(s), w As New StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                w.WriteLine("220 127.0.0.1 SMTP")
                Do
                    Dim riga = r.ReadLine()
                    If riga Is Nothing Then Exit Do
                    Select Case riga.Split(" "c)(0).ToUpperInvariant()
                        Case "EHLO", "HELO", "MAIL", "RCPT", "RSET", "NOOP"
                            w.WriteLine("250 OK")
                        ' DATA is accepted even when no MAIL or RCPT came before it, and every
                        ' MAIL and RCPT gets 250 unchecked; an SMTP server following the standard
                        ' answers 503 to DATA out of sequence.
                        Case "DATA"
                            w.WriteLine("354 Fine con <CRLF>.<CRLF>")
                            Dim messaggio As New Text.StringBuilder
                            Do
                                riga = r.ReadLine()
                                If riga Is Nothing OrElse riga = "." Then Exit Do
                                messaggio.Append(If(riga.StartsWith(".."), riga.Substring(1), riga)).Append(vbCrLf)
                            Loop
                            File.WriteAllText(Path.Combine(cartella, Now.ToString("yyyyMMdd-HHmmss-") & Guid.NewGuid().ToString("N") & ".eml"), messaggio.ToString())
                            w.WriteLine("250 OK")
                        Case "QUIT"
                            w.WriteLine("221 Arrivederci")
                            Exit Do
                        Case Else
                            w.WriteLine("502 Comando non gestito")
                    End Select
                Loop
            End Using
        Catch ex As IOException
        End Try
    End Sub

End Module
