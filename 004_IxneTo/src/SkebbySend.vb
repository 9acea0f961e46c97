Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Web

''' <summary>
''' This module wraps the gateway's HTTP API. Every call POSTs a form-encoded body and parses a
''' "key=value&amp;key=value" reply into a dictionary.
''' </summary>
Module SkebbySend

    Private Const SMS_TYPE_CLASSIC As String = "classic"
    Private Const SMS_TYPE_CLASSIC_PLUS As String = "classic_plus"
    Private Const SMS_TYPE_BASIC As String = "basic"

    Private Const SMS_TYPE_TEST_CLASSIC As String = "test_classic"
    Private Const SMS_TYPE_TEST_CLASSIC_PLUS As String = "test_classic_plus"
    Private Const SMS_TYPE_TEST_BASIC As String = "test_basic"

    '    Variabile	                Dettaglio
    'method	http	                String. Specifica il metodo utilizzato, vedi sezione dedicata per i dettagli.
    'username	    http	        String. Specifica il nome utente Skebby.
    'password	    http	        String. Specifica la password utente Skebby.
    'text	        http	        String. Specifica il testo del messaggio.
    'recipients	    http	        String. Specifica il numero di destinazione.
    'sender_number	http	        String. Facoltativo. Specifica il numero del mittente.
    'sender_string	http	        String. Facoltativo. Specifica il testo del mittente.
    'user_reference http	        String. Facoltativo. Specifica il riferimento utente.
    'charset	    http	        String. Facoltativo. Specifica il formato carattere.

    Friend Function skebbyGatewaySendSMS(username As String,
                                         password As String,
                                         recipients As String(),
                                         text As String,
                                         Optional sms_type As String = SMS_TYPE_BASIC,
                                         Optional sender_number As String = "",
                                         Optional sender_string As String = "",
                                         Optional user_reference As String = "",
                                         Optional charset As String = "") _
                                         As Dictionary(Of String, String)

        ' Use a dictionary to get a key => value serialization of response URL.
        ' return["status"] from $returnArray instead of $returnArray[0] from string response.
        Dim returnArray As New Dictionary(Of String, String)

        'Costruisco URL 
        Dim sendUrl As String = My.Settings.UrlSkebby


        'Costruisco POST DATA
        Dim sendMethod As String = "send_sms_classic"


        ' Under Option Compare Text these cases match regardless of letter case. An unrecognised
        ' type falls back to the classic method.
        Select Case sms_type
            Case SMS_TYPE_CLASSIC
                sendMethod = "send_sms_classic"
            Case SMS_TYPE_CLASSIC_PLUS
                sendMethod = "send_sms_classic_report"
            Case SMS_TYPE_BASIC
                sendMethod = "send_sms_basic"

            Case SMS_TYPE_TEST_CLASSIC
                sendMethod = "test_send_sms_classic"
            Case SMS_TYPE_TEST_CLASSIC_PLUS
                sendMethod = "test_send_sms_classic_report"
            Case SMS_TYPE_TEST_BASIC
                sendMethod = "test_send_sms_basic"
            Case Else
                ' Fall back to "send_sms_classic" if send method has specified a broken parameter
                sendMethod = "send_sms_classic"
        End Select


        ' build message data
        Dim postData As String = "method=" & HttpUtility.UrlEncode(sendMethod) &
            "&username=" & HttpUtility.UrlEncode(username) &
            "&password=" & HttpUtility.UrlEncode(password) &
            "&text=" & HttpUtility.UrlEncode(text) &
            "&recipients[]=" & String.Join("&recipients[]=", recipients)


        ' Both sender kinds set gives a "failed" result with code "0" before any request is made.
        ' Recipients were joined above without URL encoding; sendSkebbySMS passes them through
        ' ClearTelForSend first.
        If sender_number <> "" And sender_string <> "" Then
            ' Set a standard error response
            returnArray.Add("status", "failed")
            returnArray.Add("code", "0")
            returnArray.Add("message", "You can specify only one type of sender, numeric or alphanumeric")
            Return returnArray
        End If

        If sender_number <> "" Then
            postData &= "&sender_number=" & HttpUtility.UrlEncode(sender_number)
        End If
        If sender_string <> "" Then
            postData &= "&sender_string=" & HttpUtility.UrlEncode(sender_string)
        End If
        If user_reference <> "" Then
            postData &= "&user_reference=" & HttpUtility.UrlEncode(user_reference)
        End If

        ' Set charset
        ' This parameter, when set to utf-8 is quite important
        ' to prevent accents or special chars break your sms
        ' If default (what you see here) is kept, you can pass it or not, default behaviour
        Select Case charset
            ' Only "UTF-8" (any case) adds the charset field; anything else sends none and leaves
            ' the service default.
            Case "UTF-8"
                postData &= "&charset=" & HttpUtility.UrlEncode("UTF-8")
            Case Else
                ' "" or "ISO-8859-1"
                ' nothing to add for default behaviour
        End Select


        Dim request As WebRequest = HttpWebRequest.Create(sendUrl)
        request.Method = "POST"
        ' ContentLength must be the UTF-8 byte count of the body, not its character count.
        Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)

        request.ContentType = "application/x-www-form-urlencoded"
        request.ContentLength = byteArray.Length
        Dim dataStream As Stream = request.GetRequestStream()
        dataStream.Write(byteArray, 0, byteArray.Length)
        dataStream.Close()

        Dim response As WebResponse
        Try
            ' Only WebException is mapped to the "failed" result, including HTTP error statuses.
            ' Errors while opening the request stream above reach the caller.
            response = request.GetResponse()
        Catch ex As WebException
            ' Set a standard error response
            returnArray.Add("status", "failed")
            returnArray.Add("code", "0")
            returnArray.Add("message", "Network error, unable to send the message")
            Return returnArray
        End Try

        dataStream = response.GetResponseStream()
        Dim reader As New StreamReader(dataStream)
        Dim responseString As String = reader.ReadToEnd()
        reader.Close()
        dataStream.Close()
        response.Close()

        ' An empty reply returns an empty dictionary with no "status" key. Values stay
        ' URL-encoded. A pair without "=" or a repeated key throws, since Dictionary.Add rejects
        ' duplicates.
        If responseString.Length > 0 Then
            ' Expected response: status=success&remaining_sms=xxx&scheduled_sms_credit=xxx&classic_sms=xxx&...
            ' status=failed&code=xx&message=xxx
            ' etc...
            Dim urlEncodedResponseArray() As String = responseString.Split("&"c)
            Dim singleElement As Object
            For Each urlEncodedResponse As String In urlEncodedResponseArray
                ' status=success [ 0 => 1 ]
                singleElement = urlEncodedResponse.Split("="c)
                ' First: ["status"] = Second: "success"
                returnArray.Add(singleElement(0), singleElement(1))
            Next
            Return returnArray
        Else
            'error
            Return returnArray
        End If

    End Function

    ''' <summary>
    ''' Same transport and reply parsing as skebbyGatewaySendSMS. On success the reply carries
    ''' per-type balances such as "classic_sms" and "basic_sms", which callers compare against the
    ''' needed count.
    ''' </summary>
    Public Function skebbyGatewayGetCredit(username As String, password As String, Optional charset As String = "") As Dictionary(Of String, String)

        ' Use a dictionary to get a key => value serialization of response URL.
        ' return["status"] from $returnArray instead of $returnArray[0] from string response.
        Dim returnArray As New Dictionary(Of String, String)
        Dim sendUrl As String = My.Settings.UrlSkebby
        Dim getMethod As String = "get_credit"

        ' build message data
        Dim getData As String = "method=" & HttpUtility.UrlEncode(getMethod) &
            "&username=" & HttpUtility.UrlEncode(username) &
            "&password=" & HttpUtility.UrlEncode(password)

        ' Set charset
        ' This parameter, when set to utf-8 is quite important
        ' to prevent accents or special chars break your sms
        ' If default (what you see here) is kept, you can pass it or not, default behaviour
        Select Case charset
            Case "UTF-8"
                getData &= "&charset=" & HttpUtility.UrlEncode("UTF-8")
            Case Else
                ' "" or "ISO-8859-1"
                ' nothing to add for default behaviour
        End Select

        Dim request As WebRequest = HttpWebRequest.Create(sendUrl)
        request.Method = "POST"
        Dim byteArray As Byte() = Encoding.UTF8.GetBytes(getData)

        request.ContentType = "application/x-www-form-urlencoded"
        request.ContentLength = byteArray.Length
        Dim dataStream As Stream = request.GetRequestStream()
        dataStream.Write(byteArray, 0, byteArray.Length)
        dataStream.Close()

        Dim response As WebResponse
        Try
            response = request.GetResponse()
        Catch ex As WebException
            ' Set a standard error response
            returnArray.Add("status", "failed")
            returnArray.Add("code", "0")
            returnArray.Add("message", "Network error, unable to send the message")
            Return returnArray
        End Try

        dataStream = response.GetResponseStream()
        Dim reader As New StreamReader(dataStream)
        Dim responseString As String = reader.ReadToEnd()
        reader.Close()
        dataStream.Close()
        response.Close()

        If responseString.Length > 0 Then
            ' Expected response: status=success&remaining_sms=xxx&scheduled_sms_credit=xxx&classic_sms=xxx&...
            ' status=failed&code=xx&message=xxx
            ' etc...
            Dim urlEncodedResponseArray() As String = responseString.Split("&"c)
            Dim singleElement As Object
            For Each urlEncodedResponse As String In urlEncodedResponseArray
                ' status=success [ 0 => 1 ]
                singleElement = urlEncodedResponse.Split("="c)
                ' First: ["status"] = Second: "success"
                returnArray.Add(singleElement(0), singleElement(1))
            Next
            Return returnArray
        Else
            'error
            Return returnArray
        End If

    End Function


    ''' <summary>
    ''' ClearTelForSend keeps only the characters 0-9 of each entry, e.g. "+39 333 12" becomes
    ''' "3933312".
    ''' </summary>
    Public Function ClearTelForSend(tel() As String) As Object

        Dim retNumberArray(tel.Length - 1) As String
        Dim i As Integer = 0

        For Each v In tel

            Dim strNumber As String = ""

            For Each c In v
                If CStr(c) >= "0" And CStr(c) <= "9" Then
                    strNumber &= c
                End If
            Next

            retNumberArray(i) = strNumber
            i += 1
        Next

        Return retNumberArray
    End Function

End Module
