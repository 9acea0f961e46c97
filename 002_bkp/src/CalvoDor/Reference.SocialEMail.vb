' Client proxy that sends SOAP document/literal requests over HTTP to a remote web service:
' reading DataSets of first- and second-level topics and gallery items, posting messages at both
' levels, sending a mail, checking SMTP settings and requesting a serial string. Most operations
' have a blocking method that calls Invoke and casts element 0 of the returned array, plus two
' Async overloads that call InvokeAsync. The Async overload taking userState stores a completion
' delegate in a per-operation field the first time it runs. When the response arrives, the base
' class calls that delegate. It rebuilds the operation's event args from the
' InvokeCompletedEventArgs and raises the operation's Completed event, but only when a handler is
' attached.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CalvoDor
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Passes Nothing as userState, so handlers cannot tell calls apart by state. Use the other
        ''' overload when several calls may be pending at once.
        ''' </summary>
        Public Overloads Sub NotificheAdminTedescoAsync(ByVal idSoftware As String)
            Me.NotificheAdminTedescoAsync(idSoftware, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request is queued. The outcome, including any fault or
        ''' cancellation, reaches callers only through the NotificheAdminTedescoCompleted event,
        ''' never as an exception from this call.
        ''' </summary>
        Public Overloads Sub NotificheAdminTedescoAsync(ByVal idSoftware As String, ByVal userState As Object)
            ' The delegate is built once and then reused, so every later call passes the same
            ' delegate instance to InvokeAsync instead of allocating a new one.
            If (Me.NotificheAdminTedescoOperationCompleted Is Nothing) Then
                Me.NotificheAdminTedescoOperationCompleted = AddressOf Me.OnNotificheAdminTedescoOperationCompleted
            End If
            ' The operation name must match the web method the base class resolves. The
            ' single-element array carries idSoftware as the only request parameter, in
            ' declaration order.
            Me.InvokeAsync("NotificheAdminTedesco", New Object() {idSoftware}, Me.NotificheAdminTedescoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback the base class runs when the asynchronous request finishes. By the event-based
        ''' async pattern it is posted to the synchronization context captured when InvokeAsync was
        ''' called, so UI handlers run on the calling thread.
        ''' </summary>
        Private Sub OnNotificheAdminTedescoOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the result is dropped silently, including any error or
            ' cancellation.
            If (Not (Me.NotificheAdminTedescoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged, so a handler must
                ' check Error and Cancelled before it trusts the results.
                RaiseEvent NotificheAdminTedescoCompleted(Me, New NotificheAdminTedescoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' With Literal use and Wrapped style, the parameters are serialized inside an element
        ''' named after the operation, and each parameter name becomes a child element name.
        ''' Renaming PartitaIva would therefore change the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CreaSeriale", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreaSeriale(ByVal PartitaIva As String) As String
            ' Invoke blocks until the response arrives. A SOAP fault or transport failure surfaces
            ' as an exception here rather than as a return value.
            Dim results() As Object = Me.Invoke("CreaSeriale", New Object() {PartitaIva})
            ' The response carries one return value, always found at index 0. It is cast to
            ' String, so a missing element deserializes as Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes a userState of Nothing.
        ''' </summary>
        Public Overloads Sub CreaSerialeAsync(ByVal PartitaIva As String)
            Me.CreaSerialeAsync(PartitaIva, Nothing)
        End Sub
        
        ''' <summary>
        ''' Completion is reported through CreaSeriale's own completed delegate and event, so its
        ''' callers never receive results meant for other operations.
        ''' </summary>
        Public Overloads Sub CreaSerialeAsync(ByVal PartitaIva As String, ByVal userState As Object)
            If (Me.CreaSerialeOperationCompleted Is Nothing) Then
                Me.CreaSerialeOperationCompleted = AddressOf Me.OnCreaSerialeOperationCompleted
            End If
            ' Parameters are passed positionally, so their order here must match the order the
            ' wrapped request expects.
            Me.InvokeAsync("CreaSeriale", New Object() {PartitaIva}, Me.CreaSerialeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises CreaSeriale's completed event only when a handler is attached, otherwise the
        ''' serial string is discarded.
        ''' </summary>
        Private Sub OnCreaSerialeOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreaSerialeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreaSerialeCompleted(Me, New CreaSerialeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The three string parameters are sent as separate child elements named idLingua,
        ''' idcategoria and idSoftware. Their names and order form part of the message contract.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/SocialLeggiPrimoLivello", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SocialLeggiPrimoLivello(ByVal idLingua As String, ByVal idcategoria As String, ByVal idSoftware As String) As System.Data.DataSet
            ' The returned DataSet is rebuilt from the XML in the response. Its tables and columns
            ' are whatever the server chose to send.
            Dim results() As Object = Me.Invoke("SocialLeggiPrimoLivello", New Object() {idLingua, idcategoria, idSoftware})
            ' A direct CType cast, so the result is Nothing if the response held no DataSet
            ' content.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the completion event cannot be matched to this
        ''' particular call.
        ''' </summary>
        Public Overloads Sub SocialLeggiPrimoLivelloAsync(ByVal idLingua As String, ByVal idcategoria As String, ByVal idSoftware As String)
            Me.SocialLeggiPrimoLivelloAsync(idLingua, idcategoria, idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub SocialLeggiPrimoLivelloAsync(ByVal idLingua As String, ByVal idcategoria As String, ByVal idSoftware As String, ByVal userState As Object)
            If (Me.SocialLeggiPrimoLivelloOperationCompleted Is Nothing) Then
                Me.SocialLeggiPrimoLivelloOperationCompleted = AddressOf Me.OnSocialLeggiPrimoLivelloOperationCompleted
            End If
            ' The arguments array uses the same order as the blocking version, so both paths
            ' produce the same request body.
            Me.InvokeAsync("SocialLeggiPrimoLivello", New Object() {idLingua, idcategoria, idSoftware}, Me.SocialLeggiPrimoLivelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnSocialLeggiPrimoLivelloOperationCompleted(ByVal arg As Object)
            If (Not (Me.SocialLeggiPrimoLivelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args keep the raw Results array, from which the DataSet is read after
                ' checking Error.
                RaiseEvent SocialLeggiPrimoLivelloCompleted(Me, New SocialLeggiPrimoLivelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a single identifier, sent as the idPrimoLivello child element of the wrapped
        ''' request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/SocialLeggiSecondoLivello", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SocialLeggiSecondoLivello(ByVal idPrimoLivello As String) As System.Data.DataSet
            ' Same pattern as the first-level read: one argument in, a DataSet at index 0 out.
            Dim results() As Object = Me.Invoke("SocialLeggiSecondoLivello", New Object() {idPrimoLivello})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub SocialLeggiSecondoLivelloAsync(ByVal idPrimoLivello As String)
            Me.SocialLeggiSecondoLivelloAsync(idPrimoLivello, Nothing)
        End Sub
        
        Public Overloads Sub SocialLeggiSecondoLivelloAsync(ByVal idPrimoLivello As String, ByVal userState As Object)
            ' As with the other operations, the completion delegate is created on first use and
            ' cached on the instance.
            If (Me.SocialLeggiSecondoLivelloOperationCompleted Is Nothing) Then
                Me.SocialLeggiSecondoLivelloOperationCompleted = AddressOf Me.OnSocialLeggiSecondoLivelloOperationCompleted
            End If
            Me.InvokeAsync("SocialLeggiSecondoLivello", New Object() {idPrimoLivello}, Me.SocialLeggiSecondoLivelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnSocialLeggiSecondoLivelloOperationCompleted(ByVal arg As Object)
            If (Not (Me.SocialLeggiSecondoLivelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Rebuilds typed completion args from the untyped InvokeCompletedEventArgs passed
                ' to this callback.
                RaiseEvent SocialLeggiSecondoLivelloCompleted(Me, New SocialLeggiSecondoLivelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Declared as a Sub, so the response carries no return value and the blocking call only
        ''' signals success or throws.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/SocialScriviArgomentoPrimoLivello", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SocialScriviArgomentoPrimoLivello(ByVal messaggio As String, ByVal oggetto As String, ByVal idCategoria As String, ByVal soggettoPostante As String, ByVal idLingua As String, ByVal idSoftware As String)
            ' The returned array is ignored because this operation sends back no result.
            Me.Invoke("SocialScriviArgomentoPrimoLivello", New Object() {messaggio, oggetto, idCategoria, soggettoPostante, idLingua, idSoftware})
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub SocialScriviArgomentoPrimoLivelloAsync(ByVal messaggio As String, ByVal oggetto As String, ByVal idCategoria As String, ByVal soggettoPostante As String, ByVal idLingua As String, ByVal idSoftware As String)
            Me.SocialScriviArgomentoPrimoLivelloAsync(messaggio, oggetto, idCategoria, soggettoPostante, idLingua, idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub SocialScriviArgomentoPrimoLivelloAsync(ByVal messaggio As String, ByVal oggetto As String, ByVal idCategoria As String, ByVal soggettoPostante As String, ByVal idLingua As String, ByVal idSoftware As String, ByVal userState As Object)
            If (Me.SocialScriviArgomentoPrimoLivelloOperationCompleted Is Nothing) Then
                Me.SocialScriviArgomentoPrimoLivelloOperationCompleted = AddressOf Me.OnSocialScriviArgomentoPrimoLivelloOperationCompleted
            End If
            ' Six positional parameters. Mixing up messaggio and oggetto, both strings, would
            ' still compile but would swap their content on the server.
            Me.InvokeAsync("SocialScriviArgomentoPrimoLivello", New Object() {messaggio, oggetto, idCategoria, soggettoPostante, idLingua, idSoftware}, Me.SocialScriviArgomentoPrimoLivelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnSocialScriviArgomentoPrimoLivelloOperationCompleted(ByVal arg As Object)
            If (Not (Me.SocialScriviArgomentoPrimoLivelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No results exist for this operation, so the plain AsyncCompletedEventArgs
                ' carries only the error, the cancelled flag and the user state.
                RaiseEvent SocialScriviArgomentoPrimoLivelloCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A write with no return value. Each message is tied to its parent by idPrimoLivello.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/SocialScriviArgomentoSecondoLivello", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SocialScriviArgomentoSecondoLivello(ByVal messaggio As String, ByVal soggettoPostante As String, ByVal idPrimoLivello As String)
            ' Success is implied when Invoke returns without throwing.
            Me.Invoke("SocialScriviArgomentoSecondoLivello", New Object() {messaggio, soggettoPostante, idPrimoLivello})
        End Sub
        
        Public Overloads Sub SocialScriviArgomentoSecondoLivelloAsync(ByVal messaggio As String, ByVal soggettoPostante As String, ByVal idPrimoLivello As String)
            Me.SocialScriviArgomentoSecondoLivelloAsync(messaggio, soggettoPostante, idPrimoLivello, Nothing)
        End Sub
        
        ''' <summary>
        ''' The handler sees only error, cancellation and userState, so a supplied userState is the
        ''' only way to tell which post completed.
        ''' </summary>
        Public Overloads Sub SocialScriviArgomentoSecondoLivelloAsync(ByVal messaggio As String, ByVal soggettoPostante As String, ByVal idPrimoLivello As String, ByVal userState As Object)
            If (Me.SocialScriviArgomentoSecondoLivelloOperationCompleted Is Nothing) Then
                Me.SocialScriviArgomentoSecondoLivelloOperationCompleted = AddressOf Me.OnSocialScriviArgomentoSecondoLivelloOperationCompleted
            End If
            Me.InvokeAsync("SocialScriviArgomentoSecondoLivello", New Object() {messaggio, soggettoPostante, idPrimoLivello}, Me.SocialScriviArgomentoSecondoLivelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnSocialScriviArgomentoSecondoLivelloOperationCompleted(ByVal arg As Object)
            If (Not (Me.SocialScriviArgomentoSecondoLivelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with the first-level write, the plain AsyncCompletedEventArgs is used because
                ' there is no payload.
                RaiseEvent SocialScriviArgomentoSecondoLivelloCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no parameters, so the wrapped request element is empty.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/SocialLeggiGallery", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SocialLeggiGallery() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length array, meaning the operation is invoked with no
            ' arguments. Nothing cannot be passed here.
            Dim results() As Object = Me.Invoke("SocialLeggiGallery", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub SocialLeggiGalleryAsync()
            Me.SocialLeggiGalleryAsync(Nothing)
        End Sub
        
        Public Overloads Sub SocialLeggiGalleryAsync(ByVal userState As Object)
            If (Me.SocialLeggiGalleryOperationCompleted Is Nothing) Then
                Me.SocialLeggiGalleryOperationCompleted = AddressOf Me.OnSocialLeggiGalleryOperationCompleted
            End If
            ' Uses the same zero-length argument array as the blocking call.
            Me.InvokeAsync("SocialLeggiGallery", New Object(-1) {}, Me.SocialLeggiGalleryOperationCompleted, userState)
        End Sub
        
        Private Sub OnSocialLeggiGalleryOperationCompleted(ByVal arg As Object)
            If (Not (Me.SocialLeggiGalleryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the DataSet to listeners through the Results array inside the typed args.
                RaiseEvent SocialLeggiGalleryCompleted(Me, New SocialLeggiGalleryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a single piva string and returns a DataSet read from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/LeggiAccountSkebby", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LeggiAccountSkebby(ByVal piva As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("LeggiAccountSkebby", New Object() {piva})
            ' Cast to DataSet, which yields Nothing when the response is empty.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub LeggiAccountSkebbyAsync(ByVal piva As String)
            Me.LeggiAccountSkebbyAsync(piva, Nothing)
        End Sub
        
        ''' <summary>
        ''' The completion delegate is cached per operation, so concurrent calls to different
        ''' operations do not share a callback.
        ''' </summary>
        Public Overloads Sub LeggiAccountSkebbyAsync(ByVal piva As String, ByVal userState As Object)
            If (Me.LeggiAccountSkebbyOperationCompleted Is Nothing) Then
                Me.LeggiAccountSkebbyOperationCompleted = AddressOf Me.OnLeggiAccountSkebbyOperationCompleted
            End If
            Me.InvokeAsync("LeggiAccountSkebby", New Object() {piva}, Me.LeggiAccountSkebbyOperationCompleted, userState)
        End Sub
        
        Private Sub OnLeggiAccountSkebbyOperationCompleted(ByVal arg As Object)
            If (Not (Me.LeggiAccountSkebbyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LeggiAccountSkebbyCompleted(Me, New LeggiAccountSkebbyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return type is Object, so the value comes back as whatever the XML serializer builds
        ''' for an untyped element. Callers must inspect it at run time.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InviaMail", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaMail(ByVal MailMittente As String, ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String) As Object
            ' Nine parameters are sent in this exact order. SMTPPort travels as text and SSL as a
            ' boolean element.
            Dim results() As Object = Me.Invoke("InviaMail", New Object() {MailMittente, MailDestinatario, oggettoMail, TestoMail, ServerSMTP, SMTPPort, SSL, _user, _pass})
            ' The CType to Object performs no conversion; it only returns element 0 unchanged.
            Return CType(results(0),Object)
        End Function
        
        Public Overloads Sub InviaMailAsync(ByVal MailMittente As String, ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String)
            Me.InviaMailAsync(MailMittente, MailDestinatario, oggettoMail, TestoMail, ServerSMTP, SMTPPort, SSL, _user, _pass, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same nine values plus userState. Every argument is copied into the request
        ''' array before the call returns.
        ''' </summary>
        Public Overloads Sub InviaMailAsync(ByVal MailMittente As String, ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String, ByVal userState As Object)
            If (Me.InviaMailOperationCompleted Is Nothing) Then
                Me.InviaMailOperationCompleted = AddressOf Me.OnInviaMailOperationCompleted
            End If
            ' The argument order must stay identical to the blocking InviaMail so both paths
            ' serialize the same request.
            Me.InvokeAsync("InviaMail", New Object() {MailMittente, MailDestinatario, oggettoMail, TestoMail, ServerSMTP, SMTPPort, SSL, _user, _pass}, Me.InviaMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnInviaMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Listeners receive the untyped result through the typed args, after checking
                ' Error and Cancelled.
                RaiseEvent InviaMailCompleted(Me, New InviaMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same server, port, SSL and credential values as InviaMail but no recipient,
        ''' subject or body, and returns an untyped Object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CheckSMTP", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckSMTP(ByVal MailMittente As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String) As Object
            ' Six arguments, in the same relative order as the matching parameters of InviaMail.
            Dim results() As Object = Me.Invoke("CheckSMTP", New Object() {MailMittente, ServerSMTP, SMTPPort, SSL, _user, _pass})
            ' The returned value is passed back as is, so its meaning depends on the server's
            ' response.
            Return CType(results(0),Object)
        End Function
        
        Public Overloads Sub CheckSMTPAsync(ByVal MailMittente As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String)
            Me.CheckSMTPAsync(MailMittente, ServerSMTP, SMTPPort, SSL, _user, _pass, Nothing)
        End Sub
        
        Public Overloads Sub CheckSMTPAsync(ByVal MailMittente As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String, ByVal userState As Object)
            If (Me.CheckSMTPOperationCompleted Is Nothing) Then
                Me.CheckSMTPOperationCompleted = AddressOf Me.OnCheckSMTPOperationCompleted
            End If
            ' A non-blocking call. The outcome is delivered only through CheckSMTPCompleted.
            Me.InvokeAsync("CheckSMTP", New Object() {MailMittente, ServerSMTP, SMTPPort, SSL, _user, _pass}, Me.CheckSMTPOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckSMTPOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckSMTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The last completion handler follows the same rule as the others: without an
                ' attached handler, the response and any error are discarded.
                RaiseEvent CheckSMTPCompleted(Me, New CheckSMTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
