' Exposes the operations of a remote SOAP web service as methods on a client proxy: two-level
' social posts, a gallery read, mail sending and SMTP checks, and several lookups that return
' DataSets. Each operation follows the same three-part chain. A blocking method calls Invoke and
' unwraps the first result. A pair of Async overloads follows, where the shorter one forwards
' Nothing as user state. A private completion handler then turns the library's
' InvokeCompletedEventArgs into that operation's own event. Each Async overload creates its
' completion callback on first use and caches it in a per-operation field on the instance, so
' later calls reuse it. The operation name strings, the parameter names and the order of the
' argument arrays together make up the wire contract set by the SOAP attribute on each blocking
' method.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CalvoDor
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The first argument is the SOAPAction header value. Literal use with Wrapped style puts
        ''' the request body in one element named after the operation, in the given namespace, with
        ''' one child element per parameter named exactly like the Visual Basic parameter. Renaming
        ''' idPrimoLivello here therefore changes the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/SocialLeggiSecondoLivello", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SocialLeggiSecondoLivello(ByVal idPrimoLivello As String) As System.Data.DataSet
            ' Invoke finds this proxy method by the string name and serializes the array against
            ' its parameters in order. It posts the request synchronously and blocks until the
            ' response arrives. A SOAP fault from the server is thrown as a SoapException rather
            ' than returned.
            Dim results() As Object = Me.Invoke("SocialLeggiSecondoLivello", New Object() {idPrimoLivello})
            ' results holds the return value first and any out parameters after it. This operation
            ' has no out parameters, so index 0 is the whole answer. It is deserialized using the
            ' method's declared DataSet return type, so CType only narrows the static type. A
            ' missing result passes through as Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The shorter overload passes Nothing as the state object. The completed event then
        ''' reports Nothing in UserState, so handlers cannot tell several concurrent calls of this
        ''' operation apart by it.
        ''' </summary>
        Public Overloads Sub SocialLeggiSecondoLivelloAsync(ByVal idPrimoLivello As String)
            Me.SocialLeggiSecondoLivelloAsync(idPrimoLivello, Nothing)
        End Sub
        
        Public Overloads Sub SocialLeggiSecondoLivelloAsync(ByVal idPrimoLivello As String, ByVal userState As Object)
            ' The callback delegate is built only on the first async call of this operation on
            ' this instance and cached in the field. Later calls reuse the same delegate bound to
            ' this instance's completion handler.
            If (Me.SocialLeggiSecondoLivelloOperationCompleted Is Nothing) Then
                Me.SocialLeggiSecondoLivelloOperationCompleted = AddressOf Me.OnSocialLeggiSecondoLivelloOperationCompleted
            End If
            ' InvokeAsync returns at once. When the response arrives, the cached callback runs
            ' through the synchronization context captured at this call, so a UI caller gets the
            ' event on its own thread. userState travels untouched to the event and identifies the
            ' call for CancelAsync.
            Me.InvokeAsync("SocialLeggiSecondoLivello", New Object() {idPrimoLivello}, Me.SocialLeggiSecondoLivelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnSocialLeggiSecondoLivelloOperationCompleted(ByVal arg As Object)
            ' SocialLeggiSecondoLivelloCompletedEvent is the hidden delegate field that Visual
            ' Basic generates for the event. When no handler is attached, the check skips building
            ' arguments and the DataSet that came back is simply dropped.
            If (Not (Me.SocialLeggiSecondoLivelloCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs carrying Results,
                ' Error, Cancelled and UserState. The cast recovers that type from the plain
                ' Object parameter.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array goes into the typed event arguments so the handler can
                ' reach the DataSet at index 0. Error and Cancelled let the handler tell a failed
                ' or cancelled call from a real result before reading it.
                RaiseEvent SocialLeggiSecondoLivelloCompleted(Me, New SocialLeggiSecondoLivelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding as the read operations. Here six strings become six child elements in this
        ''' exact order. The operation declares no result, which is why the proxy method is a Sub.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/SocialScriviArgomentoPrimoLivello", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SocialScriviArgomentoPrimoLivello(ByVal messaggio As String, ByVal oggetto As String, ByVal idCategoria As String, ByVal soggettoPostante As String, ByVal idLingua As String, ByVal idSoftware As String)
            ' The array returned by Invoke is ignored. The call still blocks until the response
            ' arrives, and a thrown SOAP fault or transport error is the only sign that the write
            ' did not succeed.
            Me.Invoke("SocialScriviArgomentoPrimoLivello", New Object() {messaggio, oggetto, idCategoria, soggettoPostante, idLingua, idSoftware})
        End Sub
        
        Public Overloads Sub SocialScriviArgomentoPrimoLivelloAsync(ByVal messaggio As String, ByVal oggetto As String, ByVal idCategoria As String, ByVal soggettoPostante As String, ByVal idLingua As String, ByVal idSoftware As String)
            ' Forwards Nothing as userState, so the completed event for this write carries no
            ' caller state.
            Me.SocialScriviArgomentoPrimoLivelloAsync(messaggio, oggetto, idCategoria, soggettoPostante, idLingua, idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub SocialScriviArgomentoPrimoLivelloAsync(ByVal messaggio As String, ByVal oggetto As String, ByVal idCategoria As String, ByVal soggettoPostante As String, ByVal idLingua As String, ByVal idSoftware As String, ByVal userState As Object)
            If (Me.SocialScriviArgomentoPrimoLivelloOperationCompleted Is Nothing) Then
                Me.SocialScriviArgomentoPrimoLivelloOperationCompleted = AddressOf Me.OnSocialScriviArgomentoPrimoLivelloOperationCompleted
            End If
            ' Values must appear in the same order as the parameters of the blocking
            ' SocialScriviArgomentoPrimoLivello, because they are serialized against that
            ' signature. Swapping messaggio and oggetto here would swap them on the wire with no
            ' error raised.
            Me.InvokeAsync("SocialScriviArgomentoPrimoLivello", New Object() {messaggio, oggetto, idCategoria, soggettoPostante, idLingua, idSoftware}, Me.SocialScriviArgomentoPrimoLivelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnSocialScriviArgomentoPrimoLivelloOperationCompleted(ByVal arg As Object)
            If (Not (Me.SocialScriviArgomentoPrimoLivelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no return value, plain AsyncCompletedEventArgs is enough: it carries Error,
                ' Cancelled and UserState, and invokeArgs.Results is not passed on.
                RaiseEvent SocialScriviArgomentoPrimoLivelloCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Writes a reply under an existing first-level topic. idPrimoLivello is the same value the
        ''' read operation SocialLeggiSecondoLivello takes to list replies.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/SocialScriviArgomentoSecondoLivello", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SocialScriviArgomentoSecondoLivello(ByVal messaggio As String, ByVal soggettoPostante As String, ByVal idPrimoLivello As String)
            ' Three values in declaration order, with idPrimoLivello last to match the signature
            ' and therefore the child element order.
            Me.Invoke("SocialScriviArgomentoSecondoLivello", New Object() {messaggio, soggettoPostante, idPrimoLivello})
        End Sub
        
        Public Overloads Sub SocialScriviArgomentoSecondoLivelloAsync(ByVal messaggio As String, ByVal soggettoPostante As String, ByVal idPrimoLivello As String)
            Me.SocialScriviArgomentoSecondoLivelloAsync(messaggio, soggettoPostante, idPrimoLivello, Nothing)
        End Sub
        
        Public Overloads Sub SocialScriviArgomentoSecondoLivelloAsync(ByVal messaggio As String, ByVal soggettoPostante As String, ByVal idPrimoLivello As String, ByVal userState As Object)
            If (Me.SocialScriviArgomentoSecondoLivelloOperationCompleted Is Nothing) Then
                Me.SocialScriviArgomentoSecondoLivelloOperationCompleted = AddressOf Me.OnSocialScriviArgomentoSecondoLivelloOperationCompleted
            End If
            ' The argument order here must stay identical to the blocking Sub. Both are serialized
            ' against the same method description.
            Me.InvokeAsync("SocialScriviArgomentoSecondoLivello", New Object() {messaggio, soggettoPostante, idPrimoLivello}, Me.SocialScriviArgomentoSecondoLivelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnSocialScriviArgomentoSecondoLivelloOperationCompleted(ByVal arg As Object)
            If (Not (Me.SocialScriviArgomentoSecondoLivelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with the other write operations, only error, cancellation and state reach the
                ' handler.
                RaiseEvent SocialScriviArgomentoSecondoLivelloCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/SocialLeggiGallery", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SocialLeggiGallery() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length array, because its upper bound is -1. The request
            ' element therefore carries no child elements, matching the parameterless method.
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
            ' Same empty argument array as the blocking call. The callback is cached on first use
            ' exactly as for the other operations.
            Me.InvokeAsync("SocialLeggiGallery", New Object(-1) {}, Me.SocialLeggiGalleryOperationCompleted, userState)
        End Sub
        
        Private Sub OnSocialLeggiGalleryOperationCompleted(ByVal arg As Object)
            If (Not (Me.SocialLeggiGalleryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded even though the request carried no parameters. The DataSet
                ' sits at index 0 of that array.
                RaiseEvent SocialLeggiGalleryCompleted(Me, New SocialLeggiGalleryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' piva is the only child element of the request. The server's answer is read as a DataSet,
        ''' like the other lookups.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/LeggiAccountSkebby", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LeggiAccountSkebby(ByVal piva As String) As System.Data.DataSet
            ' The single string is wrapped in a one-element array. The proxy sends Nothing or an
            ' empty string as given and does no validation of the value.
            Dim results() As Object = Me.Invoke("LeggiAccountSkebby", New Object() {piva})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub LeggiAccountSkebbyAsync(ByVal piva As String)
            Me.LeggiAccountSkebbyAsync(piva, Nothing)
        End Sub
        
        Public Overloads Sub LeggiAccountSkebbyAsync(ByVal piva As String, ByVal userState As Object)
            If (Me.LeggiAccountSkebbyOperationCompleted Is Nothing) Then
                Me.LeggiAccountSkebbyOperationCompleted = AddressOf Me.OnLeggiAccountSkebbyOperationCompleted
            End If
            ' Same single-argument array as the blocking call. A distinct userState per call lets
            ' handlers match each result to the piva that produced it.
            Me.InvokeAsync("LeggiAccountSkebby", New Object() {piva}, Me.LeggiAccountSkebbyOperationCompleted, userState)
        End Sub
        
        Private Sub OnLeggiAccountSkebbyOperationCompleted(ByVal arg As Object)
            If (Not (Me.LeggiAccountSkebbyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LeggiAccountSkebbyCompleted(Me, New LeggiAccountSkebbyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return type is Object, so the serializer produces whatever it can for an untyped
        ''' element. Callers must check the runtime type before using the result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/InviaMail", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaMail(ByVal MailMittente As String, ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String) As Object
            ' The nine values go into the SOAP body in this order, including SSL as a Boolean and
            ' the SMTP user and password. SMTPPort travels as a string. The proxy does no parsing
            ' or validation of the port, addresses or credentials.
            Dim results() As Object = Me.Invoke("InviaMail", New Object() {MailMittente, MailDestinatario, oggettoMail, TestoMail, ServerSMTP, SMTPPort, SSL, _user, _pass})
            ' Unlike the DataSet operations there is no cast here. results(0) is handed back
            ' exactly as deserialized, including Nothing.
            Return results(0)
        End Function
        
        Public Overloads Sub InviaMailAsync(ByVal MailMittente As String, ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String)
            Me.InviaMailAsync(MailMittente, MailDestinatario, oggettoMail, TestoMail, ServerSMTP, SMTPPort, SSL, _user, _pass, Nothing)
        End Sub
        
        Public Overloads Sub InviaMailAsync(ByVal MailMittente As String, ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String, ByVal userState As Object)
            If (Me.InviaMailOperationCompleted Is Nothing) Then
                Me.InviaMailOperationCompleted = AddressOf Me.OnInviaMailOperationCompleted
            End If
            ' The argument array repeats the blocking call's order. Moving SSL or the credentials
            ' would misalign every later element on the wire.
            Me.InvokeAsync("InviaMail", New Object() {MailMittente, MailDestinatario, oggettoMail, TestoMail, ServerSMTP, SMTPPort, SSL, _user, _pass}, Me.InviaMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnInviaMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed whole so the handler can read the untyped send outcome at
                ' index 0 after checking Error.
                RaiseEvent InviaMailCompleted(Me, New InviaMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same fields as InviaMail plus a trailing attachment array of Object. Each item must be
        ''' something the XML serializer can write as an untyped element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/InviaMailConAllegato", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaMailConAllegato(ByVal MailMittente As String, ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String, ByVal attachment() As Object) As Object
            ' The whole attachment array is one argument, placed tenth after the credentials. Its
            ' items become children of that single parameter element.
            Dim results() As Object = Me.Invoke("InviaMailConAllegato", New Object() {MailMittente, MailDestinatario, oggettoMail, TestoMail, ServerSMTP, SMTPPort, SSL, _user, _pass, attachment})
            Return results(0)
        End Function
        
        Public Overloads Sub InviaMailConAllegatoAsync(ByVal MailMittente As String, ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String, ByVal attachment() As Object)
            Me.InviaMailConAllegatoAsync(MailMittente, MailDestinatario, oggettoMail, TestoMail, ServerSMTP, SMTPPort, SSL, _user, _pass, attachment, Nothing)
        End Sub
        
        Public Overloads Sub InviaMailConAllegatoAsync(ByVal MailMittente As String, ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String, ByVal attachment() As Object, ByVal userState As Object)
            If (Me.InviaMailConAllegatoOperationCompleted Is Nothing) Then
                Me.InviaMailConAllegatoOperationCompleted = AddressOf Me.OnInviaMailConAllegatoOperationCompleted
            End If
            ' Passes the same ten values as the blocking call. attachment is placed in the array
            ' by reference.
            Me.InvokeAsync("InviaMailConAllegato", New Object() {MailMittente, MailDestinatario, oggettoMail, TestoMail, ServerSMTP, SMTPPort, SSL, _user, _pass, attachment}, Me.InviaMailConAllegatoOperationCompleted, userState)
        End Sub
        
        Private Sub OnInviaMailConAllegatoOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaMailConAllegatoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the untyped result in Results(0) only when Error is Nothing
                ' and Cancelled is False.
                RaiseEvent InviaMailConAllegatoCompleted(Me, New InviaMailConAllegatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same connection fields as InviaMail, without recipient, subject or body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/CheckSMTP", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckSMTP(ByVal MailMittente As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String) As Object
            ' The proxy only forwards the six values and returns what the server reports. Any SMTP
            ' connection attempt happens on the server, not in this process.
            Dim results() As Object = Me.Invoke("CheckSMTP", New Object() {MailMittente, ServerSMTP, SMTPPort, SSL, _user, _pass})
            ' Returned untyped, as for the mail operations, so interpreting success or failure is
            ' left to the caller.
            Return results(0)
        End Function
        
        Public Overloads Sub CheckSMTPAsync(ByVal MailMittente As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String)
            Me.CheckSMTPAsync(MailMittente, ServerSMTP, SMTPPort, SSL, _user, _pass, Nothing)
        End Sub
        
        Public Overloads Sub CheckSMTPAsync(ByVal MailMittente As String, ByVal ServerSMTP As String, ByVal SMTPPort As String, ByVal SSL As Boolean, ByVal _user As String, ByVal _pass As String, ByVal userState As Object)
            If (Me.CheckSMTPOperationCompleted Is Nothing) Then
                Me.CheckSMTPOperationCompleted = AddressOf Me.OnCheckSMTPOperationCompleted
            End If
            ' Completion goes through the cached OnCheckSMTPOperationCompleted. The check result
            ' then reaches subscribers of CheckSMTPCompleted.
            Me.InvokeAsync("CheckSMTP", New Object() {MailMittente, ServerSMTP, SMTPPort, SSL, _user, _pass}, Me.CheckSMTPOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckSMTPOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckSMTPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckSMTPCompleted(Me, New CheckSMTPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/LeggiRappresentantiIxneTo", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LeggiRappresentantiIxneTo() As System.Data.DataSet
            ' Parameterless read: an empty argument array, with the DataSet unwrapped from index 0
            ' like the other lookups.
            Dim results() As Object = Me.Invoke("LeggiRappresentantiIxneTo", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub LeggiRappresentantiIxneToAsync()
            Me.LeggiRappresentantiIxneToAsync(Nothing)
        End Sub
        
        Public Overloads Sub LeggiRappresentantiIxneToAsync(ByVal userState As Object)
            If (Me.LeggiRappresentantiIxneToOperationCompleted Is Nothing) Then
                Me.LeggiRappresentantiIxneToOperationCompleted = AddressOf Me.OnLeggiRappresentantiIxneToOperationCompleted
            End If
            ' Shares the zero-length argument array pattern. Only the operation name distinguishes
            ' this request from the other parameterless reads.
            Me.InvokeAsync("LeggiRappresentantiIxneTo", New Object(-1) {}, Me.LeggiRappresentantiIxneToOperationCompleted, userState)
        End Sub
        
        Private Sub OnLeggiRappresentantiIxneToOperationCompleted(ByVal arg As Object)
            If (Not (Me.LeggiRappresentantiIxneToCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LeggiRappresentantiIxneToCompleted(Me, New LeggiRappresentantiIxneToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/LeggiDocIxneTo", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LeggiDocIxneTo() As System.Data.DataSet
            ' Another parameterless DataSet read. The name string must match this method's name
            ' exactly, since Invoke locates the method description by it.
            Dim results() As Object = Me.Invoke("LeggiDocIxneTo", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub LeggiDocIxneToAsync()
            Me.LeggiDocIxneToAsync(Nothing)
        End Sub
        
        Public Overloads Sub LeggiDocIxneToAsync(ByVal userState As Object)
            If (Me.LeggiDocIxneToOperationCompleted Is Nothing) Then
                Me.LeggiDocIxneToOperationCompleted = AddressOf Me.OnLeggiDocIxneToOperationCompleted
            End If
            ' Async form of the same empty request. The cached callback field for this operation
            ' is set on first use.
            Me.InvokeAsync("LeggiDocIxneTo", New Object(-1) {}, Me.LeggiDocIxneToOperationCompleted, userState)
        End Sub
        
        Private Sub OnLeggiDocIxneToOperationCompleted(ByVal arg As Object)
            If (Not (Me.LeggiDocIxneToCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LeggiDocIxneToCompleted(Me, New LeggiDocIxneToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/LeggiProdIxneTo", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LeggiProdIxneTo() As System.Data.DataSet
            ' Parameterless DataSet read with the same unwrap and cast as the other lookups.
            Dim results() As Object = Me.Invoke("LeggiProdIxneTo", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub LeggiProdIxneToAsync()
            Me.LeggiProdIxneToAsync(Nothing)
        End Sub
        
        Public Overloads Sub LeggiProdIxneToAsync(ByVal userState As Object)
            If (Me.LeggiProdIxneToOperationCompleted Is Nothing) Then
                Me.LeggiProdIxneToOperationCompleted = AddressOf Me.OnLeggiProdIxneToOperationCompleted
            End If
            ' Empty argument array, matching the blocking call.
            Me.InvokeAsync("LeggiProdIxneTo", New Object(-1) {}, Me.LeggiProdIxneToOperationCompleted, userState)
        End Sub
        
        Private Sub OnLeggiProdIxneToOperationCompleted(ByVal arg As Object)
            If (Not (Me.LeggiProdIxneToCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LeggiProdIxneToCompleted(Me, New LeggiProdIxneToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/LeggiRegistrazioniRapp", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LeggiRegistrazioniRapp() As System.Data.DataSet
            ' Reads registrations as a DataSet. ScriviRegRapp and AggiornaRegRapp below are the
            ' write operations that send the matching fields.
            Dim results() As Object = Me.Invoke("LeggiRegistrazioniRapp", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub LeggiRegistrazioniRappAsync()
            Me.LeggiRegistrazioniRappAsync(Nothing)
        End Sub
        
        Public Overloads Sub LeggiRegistrazioniRappAsync(ByVal userState As Object)
            If (Me.LeggiRegistrazioniRappOperationCompleted Is Nothing) Then
                Me.LeggiRegistrazioniRappOperationCompleted = AddressOf Me.OnLeggiRegistrazioniRappOperationCompleted
            End If
            ' Same zero-length array. userState is the only thing that differs between concurrent
            ' calls of this read.
            Me.InvokeAsync("LeggiRegistrazioniRapp", New Object(-1) {}, Me.LeggiRegistrazioniRappOperationCompleted, userState)
        End Sub
        
        Private Sub OnLeggiRegistrazioniRappOperationCompleted(ByVal arg As Object)
            If (Not (Me.LeggiRegistrazioniRappCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LeggiRegistrazioniRappCompleted(Me, New LeggiRegistrazioniRappCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/LeggiFornitori", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LeggiFornitori() As System.Data.DataSet
            ' Parameterless DataSet read following the common unwrap pattern.
            Dim results() As Object = Me.Invoke("LeggiFornitori", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub LeggiFornitoriAsync()
            Me.LeggiFornitoriAsync(Nothing)
        End Sub
        
        Public Overloads Sub LeggiFornitoriAsync(ByVal userState As Object)
            If (Me.LeggiFornitoriOperationCompleted Is Nothing) Then
                Me.LeggiFornitoriOperationCompleted = AddressOf Me.OnLeggiFornitoriOperationCompleted
            End If
            ' Empty argument array. Completion goes through OnLeggiFornitoriOperationCompleted.
            Me.InvokeAsync("LeggiFornitori", New Object(-1) {}, Me.LeggiFornitoriOperationCompleted, userState)
        End Sub
        
        Private Sub OnLeggiFornitoriOperationCompleted(ByVal arg As Object)
            If (Not (Me.LeggiFornitoriCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LeggiFornitoriCompleted(Me, New LeggiFornitoriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' città contains a non-ASCII letter, and with Wrapped style it becomes the XML element
        ''' name. The server must expect exactly that spelling, and the source file must keep an
        ''' encoding that preserves the character.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/ScriviRegRapp", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ScriviRegRapp(ByVal codrapp As String, ByVal ragsoc As String, ByVal piva As String, ByVal indirizzo As String, ByVal città As String, ByVal tel As String, ByVal email As String)
            ' Seven values in declaration order, with nothing returned. A failed write shows up
            ' only as an exception from Invoke.
            Me.Invoke("ScriviRegRapp", New Object() {codrapp, ragsoc, piva, indirizzo, città, tel, email})
        End Sub
        
        Public Overloads Sub ScriviRegRappAsync(ByVal codrapp As String, ByVal ragsoc As String, ByVal piva As String, ByVal indirizzo As String, ByVal città As String, ByVal tel As String, ByVal email As String)
            Me.ScriviRegRappAsync(codrapp, ragsoc, piva, indirizzo, città, tel, email, Nothing)
        End Sub
        
        Public Overloads Sub ScriviRegRappAsync(ByVal codrapp As String, ByVal ragsoc As String, ByVal piva As String, ByVal indirizzo As String, ByVal città As String, ByVal tel As String, ByVal email As String, ByVal userState As Object)
            If (Me.ScriviRegRappOperationCompleted Is Nothing) Then
                Me.ScriviRegRappOperationCompleted = AddressOf Me.OnScriviRegRappOperationCompleted
            End If
            ' Argument order must match ScriviRegRapp's parameters one for one, since the values
            ' are serialized against that signature.
            Me.InvokeAsync("ScriviRegRapp", New Object() {codrapp, ragsoc, piva, indirizzo, città, tel, email}, Me.ScriviRegRappOperationCompleted, userState)
        End Sub
        
        Private Sub OnScriviRegRappOperationCompleted(ByVal arg As Object)
            If (Not (Me.ScriviRegRappCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result to carry, so the event gets plain AsyncCompletedEventArgs with error,
                ' cancellation and state only.
                RaiseEvent ScriviRegRappCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the same seven fields as ScriviRegRapp plus id. id is a trailing element, so the
        ''' two requests differ only by it and the operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/AggiornaRegRapp", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AggiornaRegRapp(ByVal codrapp As String, ByVal ragsoc As String, ByVal piva As String, ByVal indirizzo As String, ByVal città As String, ByVal tel As String, ByVal email As String, ByVal id As String)
            ' id is appended last, matching its position in the parameter list. Moving it earlier
            ' would shift every field the server reads.
            Me.Invoke("AggiornaRegRapp", New Object() {codrapp, ragsoc, piva, indirizzo, città, tel, email, id})
        End Sub
        
        Public Overloads Sub AggiornaRegRappAsync(ByVal codrapp As String, ByVal ragsoc As String, ByVal piva As String, ByVal indirizzo As String, ByVal città As String, ByVal tel As String, ByVal email As String, ByVal id As String)
            Me.AggiornaRegRappAsync(codrapp, ragsoc, piva, indirizzo, città, tel, email, id, Nothing)
        End Sub
        
        Public Overloads Sub AggiornaRegRappAsync(ByVal codrapp As String, ByVal ragsoc As String, ByVal piva As String, ByVal indirizzo As String, ByVal città As String, ByVal tel As String, ByVal email As String, ByVal id As String, ByVal userState As Object)
            If (Me.AggiornaRegRappOperationCompleted Is Nothing) Then
                Me.AggiornaRegRappOperationCompleted = AddressOf Me.OnAggiornaRegRappOperationCompleted
            End If
            ' The argument array mirrors the blocking call, including the trailing id.
            Me.InvokeAsync("AggiornaRegRapp", New Object() {codrapp, ragsoc, piva, indirizzo, città, tel, email, id}, Me.AggiornaRegRappOperationCompleted, userState)
        End Sub
        
        Private Sub OnAggiornaRegRappOperationCompleted(ByVal arg As Object)
            If (Not (Me.AggiornaRegRappCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Like the other write operations, the handler learns only whether the update
                ' failed or was cancelled.
                RaiseEvent AggiornaRegRappCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation name starts in lowercase, and the Invoke string below repeats that exact
        ''' spelling. Lookup of the method description by name relies on the two matching.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/restituisciFasciaOraria", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function restituisciFasciaOraria(ByVal piva As String, ByVal t As String) As System.Data.DataSet
            ' piva and t are sent as two child elements in that order, and the answer is cast to
            ' DataSet as in the other lookups.
            Dim results() As Object = Me.Invoke("restituisciFasciaOraria", New Object() {piva, t})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState to the overload that accepts a state object, the same way
        ''' as the other short Async overloads.
        ''' </summary>
        Public Overloads Sub restituisciFasciaOrariaAsync(ByVal piva As String, ByVal t As String)
            Me.restituisciFasciaOrariaAsync(piva, t, Nothing)
        End Sub
        
    End Class
    
End Namespace
