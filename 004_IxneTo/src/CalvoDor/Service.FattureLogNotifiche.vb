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
        ''' Passes the Results array to the event-args type for this operation, which reads the
        ''' return value from it. The null check on the event field means nobody is notified when no
        ''' handler is attached.
        ''' </summary>
        Private Sub OnTutteLeFatturePRINOROOperationCompleted(ByVal arg As Object)
            ' VB ranks Is above Not, so this reads as Not (field Is Nothing).
            ' TutteLeFatturePRINOROCompletedEvent is the hidden delegate field that the compiler
            ' creates for the TutteLeFatturePRINOROCompleted event. It stays Nothing until a
            ' handler is added and goes back to Nothing once every handler is removed.
            If (Not (Me.TutteLeFatturePRINOROCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs typed as Object, so
                ' this cast holds for calls started by this class. Calling the method by hand with
                ' any other object would throw InvalidCastException here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed on as it came back, without looking at Error first. The
                ' event-args object therefore receives whatever a failed or cancelled call left in
                ' it, and the handler has to check Error before trusting the result.
                RaiseEvent TutteLeFatturePRINOROCompleted(Me, New TutteLeFatturePRINOROCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' In wrapped literal style the parameter names are the XML element names sent to the
        ''' server. Renaming "buffer" changes the request and the server no longer binds it. The
        ''' first argument is the SOAPAction header, and both namespaces must match the server's.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/SalvaFatturaNelDB", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SalvaFatturaNelDB(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal buffer() As Byte)
            ' Invoke finds this method's SOAP metadata by the name given as text, so that string
            ' must stay equal to the method's own name if either is renamed. The array is matched
            ' to the parameters by position, so its order must follow the signature.
            Me.Invoke("SalvaFatturaNelDB", New Object() {buffer})
        End Sub
        
        ''' <summary>
        ''' Passing Nothing as the state still works, but then overlapping saves cannot be told
        ''' apart in the completion handler.
        ''' </summary>
        Public Overloads Sub SalvaFatturaNelDBAsync(ByVal buffer() As Byte)
            ' Forwarding to the two-argument overload keeps the delegate setup and the InvokeAsync
            ' call in one place for this operation.
            Me.SalvaFatturaNelDBAsync(buffer, Nothing)
        End Sub
        
        ''' <summary>
        ''' All pending calls of this operation raise the same event, so userState is how a handler
        ''' tells overlapping calls apart.
        ''' </summary>
        Public Overloads Sub SalvaFatturaNelDBAsync(ByVal buffer() As Byte, ByVal userState As Object)
            ' The completion delegate is created on first use and then reused by every later
            ' asynchronous call of this operation.
            If (Me.SalvaFatturaNelDBOperationCompleted Is Nothing) Then
                Me.SalvaFatturaNelDBOperationCompleted = AddressOf Me.OnSalvaFatturaNelDBOperationCompleted
            End If
            ' A non-Nothing userState must differ from that of every call still pending on this
            ' instance. The base class keys pending calls by it and rejects a duplicate with an
            ' ArgumentException, and CancelAsync(userState) uses the same key to stop a single
            ' call.
            Me.InvokeAsync("SalvaFatturaNelDB", New Object() {buffer}, Me.SalvaFatturaNelDBOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync runs this callback through the synchronization context that was current when
        ''' the call began. Started from the UI thread of a form, the event is raised on that
        ''' thread.
        ''' </summary>
        Private Sub OnSalvaFatturaNelDBOperationCompleted(ByVal arg As Object)
            ' With no handler attached the outcome is dropped, including any Error. Handlers must
            ' be attached before the Async call starts, or a failure goes unseen.
            If (Not (Me.SalvaFatturaNelDBCompletedEvent) Is Nothing) Then
                ' Only Error, Cancelled and UserState are read from these args below, because this
                ' operation has no return value to unpack.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A call with no return value reports only Error, Cancelled and UserState. A
                ' server fault shows up in Error here instead of being thrown.
                RaiseEvent SalvaFatturaNelDBCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAPAction and the namespaces must match the server, as for SalvaFatturaNelDB. In
        ''' wrapped literal style the parameter name IDFattura becomes the child element name, so it
        ''' has to keep that exact spelling and casing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CancellaFatturaDalDB", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CancellaFatturaDalDB(ByVal IDFattura As String)
            ' The single value is sent as the only child of the wrapped request element.
            Me.Invoke("CancellaFatturaDalDB", New Object() {IDFattura})
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as the state, so concurrent deletes started this way raise completions
        ''' that a handler cannot tell apart.
        ''' </summary>
        Public Overloads Sub CancellaFatturaDalDBAsync(ByVal IDFattura As String)
            Me.CancellaFatturaDalDBAsync(IDFattura, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request is queued. The deletion is known to have happened only
        ''' when CancellaFatturaDalDBCompleted fires with no Error.
        ''' </summary>
        Public Overloads Sub CancellaFatturaDalDBAsync(ByVal IDFattura As String, ByVal userState As Object)
            ' The SendOrPostCallback for deletes is built once, on the first asynchronous call,
            ' and later calls reuse it.
            If (Me.CancellaFatturaDalDBOperationCompleted Is Nothing) Then
                Me.CancellaFatturaDalDBOperationCompleted = AddressOf Me.OnCancellaFatturaDalDBOperationCompleted
            End If
            ' IDFattura goes out unchanged. For a Nothing string the XML serializer omits the
            ' element, so the server decides what a missing ID means.
            Me.InvokeAsync("CancellaFatturaDalDB", New Object() {IDFattura}, Me.CancellaFatturaDalDBOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the synchronization context captured when CancellaFatturaDalDBAsync was called,
        ''' not on the thread that received the response.
        ''' </summary>
        Private Sub OnCancellaFatturaDalDBOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancellaFatturaDalDBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is true when the call was stopped through CancelAsync with this call's
                ' userState. In that case the handler learns nothing about whether the server
                ' carried out the delete.
                RaiseEvent CancellaFatturaDalDBCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The two strings go out as elements named codiceAttivazione and idSoftware, in that
        ''' order. The XML serializer reads the single return element back into a TipoAttivazione
        ''' value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControlloAcquistoSenzaRinnoviAnnuali", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ControlloAcquistoSenzaRinnoviAnnuali(ByVal codiceAttivazione As String, ByVal idSoftware As String) As TipoAttivazione
            ' Invoke blocks the calling thread until the response arrives or the inherited Timeout
            ' expires. A SOAP fault is thrown as SoapException and a transport failure as
            ' WebException, so nothing is returned in either case.
            Dim results() As Object = Me.Invoke("ControlloAcquistoSenzaRinnoviAnnuali", New Object() {codiceAttivazione, idSoftware})
            ' Index 0 is the return value. A wrapped response with one result never fills any
            ' other slot.
            Return CType(results(0),TipoAttivazione)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the state, like the other one-state-less overloads in this
        ''' class.
        ''' </summary>
        Public Overloads Sub ControlloAcquistoSenzaRinnoviAnnualiAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String)
            Me.ControlloAcquistoSenzaRinnoviAnnualiAsync(codiceAttivazione, idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub ControlloAcquistoSenzaRinnoviAnnualiAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal userState As Object)
            If (Me.ControlloAcquistoSenzaRinnoviAnnualiOperationCompleted Is Nothing) Then
                Me.ControlloAcquistoSenzaRinnoviAnnualiOperationCompleted = AddressOf Me.OnControlloAcquistoSenzaRinnoviAnnualiOperationCompleted
            End If
            ' The array order, codiceAttivazione then idSoftware, must match the signature and the
            ' synchronous call. Invoke pairs values with parameters by position, so swapping them
            ' would send each value under the other element's name.
            Me.InvokeAsync("ControlloAcquistoSenzaRinnoviAnnuali", New Object() {codiceAttivazione, idSoftware}, Me.ControlloAcquistoSenzaRinnoviAnnualiOperationCompleted, userState)
        End Sub
        
        Private Sub OnControlloAcquistoSenzaRinnoviAnnualiOperationCompleted(ByVal arg As Object)
            ' Same guard as the other completion callbacks: with no handler attached, neither the
            ' activation type nor any Error reaches the caller.
            If (Not (Me.ControlloAcquistoSenzaRinnoviAnnualiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the void operations, this one passes Results so the handler can read the
                ' activation type. Error should be checked first, because the result is only
                ' meaningful when no error occurred.
                RaiseEvent ControlloAcquistoSenzaRinnoviAnnualiCompleted(Me, New ControlloAcquistoSenzaRinnoviAnnualiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' tipoAttivazioneCambio is written by the XML serializer as a TipoAttivazione element
        ''' after the two strings, which use the same element names as
        ''' ControlloAcquistoSenzaRinnoviAnnuali.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CambioTipoAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CambioTipoAttivazione(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal tipoAttivazioneCambio As TipoAttivazione)
            ' The return type is void, so the only sign of success is that Invoke returns without
            ' throwing.
            Me.Invoke("CambioTipoAttivazione", New Object() {codiceAttivazione, idSoftware, tipoAttivazioneCambio})
        End Sub
        
        Public Overloads Sub CambioTipoAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal tipoAttivazioneCambio As TipoAttivazione)
            ' Forwards with Nothing as the state. Overlapping activation changes then raise
            ' completions that look the same.
            Me.CambioTipoAttivazioneAsync(codiceAttivazione, idSoftware, tipoAttivazioneCambio, Nothing)
        End Sub
        
        Public Overloads Sub CambioTipoAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal tipoAttivazioneCambio As TipoAttivazione, ByVal userState As Object)
            If (Me.CambioTipoAttivazioneOperationCompleted Is Nothing) Then
                Me.CambioTipoAttivazioneOperationCompleted = AddressOf Me.OnCambioTipoAttivazioneOperationCompleted
            End If
            ' The three values keep signature order. The completion reports only its status and
            ' carries no value back from the server.
            Me.InvokeAsync("CambioTipoAttivazione", New Object() {codiceAttivazione, idSoftware, tipoAttivazioneCambio}, Me.CambioTipoAttivazioneOperationCompleted, userState)
        End Sub
        
        Private Sub OnCambioTipoAttivazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.CambioTipoAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with the other void operations, a server fault shows up here in Error, so a
                ' handler that skips Error will treat a rejected change as applied.
                RaiseEvent CambioTipoAttivazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation takes no parameters. In wrapped style the request still carries an empty
        ''' element named after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/DatadiSistema", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DatadiSistema() As Date
            ' New Object(-1) {} is an array with zero elements: upper bound -1 means length 0,
            ' which matches an operation with no parameters.
            Dim results() As Object = Me.Invoke("DatadiSistema", New Object(-1) {})
            ' results(0) holds the single return element of the response. If it is Nothing, CType
            ' gives the default Date instead of failing.
            Return CType(results(0),Date)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the state, so only one pending DatadiSistema call without a
        ''' state can be told apart from the others by its arrival order, not by its args.
        ''' </summary>
        Public Overloads Sub DatadiSistemaAsync()
            Me.DatadiSistemaAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Results come back through DatadiSistemaCompleted. The date is the server's, so it can
        ''' differ from the local clock.
        ''' </summary>
        Public Overloads Sub DatadiSistemaAsync(ByVal userState As Object)
            ' The callback delegate is created once and then shared by every later date request.
            If (Me.DatadiSistemaOperationCompleted Is Nothing) Then
                Me.DatadiSistemaOperationCompleted = AddressOf Me.OnDatadiSistemaOperationCompleted
            End If
            ' Uses the same zero-length argument array as the synchronous call. Any non-empty
            ' array would not match the parameterless metadata.
            Me.InvokeAsync("DatadiSistema", New Object(-1) {}, Me.DatadiSistemaOperationCompleted, userState)
        End Sub
        
        Private Sub OnDatadiSistemaOperationCompleted(ByVal arg As Object)
            If (Not (Me.DatadiSistemaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' DatadiSistemaCompletedEventArgs receives Results so its handler can read the
                ' server date. The object is built only when a handler is attached.
                RaiseEvent DatadiSistemaCompleted(Me, New DatadiSistemaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' In wrapped literal style the single string goes out as an element named message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/scriviLog", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub scriviLog(ByVal message As String)
            ' The call is synchronous, so a slow or unreachable log service stalls the caller for
            ' up to Timeout, and a failed write throws here. Callers that must not fail because of
            ' logging need to catch the exception or use scriviLogAsync.
            Me.Invoke("scriviLog", New Object() {message})
        End Sub
        
        ''' <summary>
        ''' The fire-and-forget form still reports failures only through scriviLogCompleted, so a
        ''' failed log write is silent unless that event has a handler.
        ''' </summary>
        Public Overloads Sub scriviLogAsync(ByVal message As String)
            ' Forwards with Nothing as the state, so a handler cannot tell which message a given
            ' completion belongs to.
            Me.scriviLogAsync(message, Nothing)
        End Sub
        
        Public Overloads Sub scriviLogAsync(ByVal message As String, ByVal userState As Object)
            ' The callback delegate is created once per instance and then reused by every later
            ' asynchronous log write.
            If (Me.scriviLogOperationCompleted Is Nothing) Then
                Me.scriviLogOperationCompleted = AddressOf Me.OnscriviLogOperationCompleted
            End If
            ' A new one-element array is built for each call, so concurrent log writes do not
            ' share argument storage, although they do share the callback.
            Me.InvokeAsync("scriviLog", New Object() {message}, Me.scriviLogOperationCompleted, userState)
        End Sub
        
        Private Sub OnscriviLogOperationCompleted(ByVal arg As Object)
            ' Without a handler, the outcome of each log write is thrown away here.
            If (Not (Me.scriviLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only status is reported. Error holds a SoapException or WebException when the
                ' write failed.
                RaiseEvent scriviLogCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as scriviLog, but with its own SOAPAction and operation name, so the server
        ''' sees it as a different operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/scriviLogAccessiSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub scriviLogAccessiSoftware(ByVal message As String)
            ' Blocks and throws on failure in the same way as scriviLog.
            Me.Invoke("scriviLogAccessiSoftware", New Object() {message})
        End Sub
        
        Public Overloads Sub scriviLogAccessiSoftwareAsync(ByVal message As String)
            ' Forwards with Nothing as the state. As with scriviLogAsync, failures show up only
            ' through the completion event.
            Me.scriviLogAccessiSoftwareAsync(message, Nothing)
        End Sub
        
        Public Overloads Sub scriviLogAccessiSoftwareAsync(ByVal message As String, ByVal userState As Object)
            ' This operation keeps its own callback field, separate from scriviLog's, because each
            ' field is bound to a different completion method.
            If (Me.scriviLogAccessiSoftwareOperationCompleted Is Nothing) Then
                Me.scriviLogAccessiSoftwareOperationCompleted = AddressOf Me.OnscriviLogAccessiSoftwareOperationCompleted
            End If
            ' The operation name given as text must match scriviLogAccessiSoftware exactly, or
            ' Invoke cannot find the method's SOAP metadata.
            Me.InvokeAsync("scriviLogAccessiSoftware", New Object() {message}, Me.scriviLogAccessiSoftwareOperationCompleted, userState)
        End Sub
        
        Private Sub OnscriviLogAccessiSoftwareOperationCompleted(ByVal arg As Object)
            ' The same backing-field test as elsewhere. With no handler attached, a failed write
            ' is dropped.
            If (Not (Me.scriviLogAccessiSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with AsyncCompletedEventArgs because there is no return value to carry.
                RaiseEvent scriviLogAccessiSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The three strings are sent as MailDestinatario, oggettoMail and TestoMail, in that order
        ''' and with that exact casing. The return type is Object, so the XML serializer decides the
        ''' runtime type of the result from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InviaMailPRINORO", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaMailPRINORO(ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String) As Object
            ' Blocks until the server answers. A fault is thrown as SoapException, not returned as
            ' a value.
            Dim results() As Object = Me.Invoke("InviaMailPRINORO", New Object() {MailDestinatario, oggettoMail, TestoMail})
            ' No CType here: whatever the serializer produced for the return element is handed
            ' straight back.
            Return results(0)
        End Function
        
        Public Overloads Sub InviaMailPRINOROAsync(ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String)
            ' Forwards with Nothing as the state, so overlapping mail sends cannot be matched to
            ' their completions.
            Me.InviaMailPRINOROAsync(MailDestinatario, oggettoMail, TestoMail, Nothing)
        End Sub
        
        Public Overloads Sub InviaMailPRINOROAsync(ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous send and reused
            ' afterwards.
            If (Me.InviaMailPRINOROOperationCompleted Is Nothing) Then
                Me.InviaMailPRINOROOperationCompleted = AddressOf Me.OnInviaMailPRINOROOperationCompleted
            End If
            ' The argument order must match both the signature and the synchronous call, for the
            ' same positional reason as the other operations.
            Me.InvokeAsync("InviaMailPRINORO", New Object() {MailDestinatario, oggettoMail, TestoMail}, Me.InviaMailPRINOROOperationCompleted, userState)
        End Sub
        
        Private Sub OnInviaMailPRINOROOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaMailPRINOROCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' InviaMailPRINOROCompletedEventArgs is given Results because, unlike the log
                ' calls, this operation returns a value.
                RaiseEvent InviaMailPRINOROCompleted(Me, New InviaMailPRINOROCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as InviaMailPRINORO, three strings in the same order, but with its
        ''' own SOAPAction and operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InviaMailPRINOROMarketing", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaMailPRINOROMarketing(ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String) As Object
            Dim results() As Object = Me.Invoke("InviaMailPRINOROMarketing", New Object() {MailDestinatario, oggettoMail, TestoMail})
            ' Returned without a cast, as with InviaMailPRINORO, so the caller must check the
            ' runtime type itself.
            Return results(0)
        End Function
        
        Public Overloads Sub InviaMailPRINOROMarketingAsync(ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String)
            ' Forwards with Nothing as the state, like the non-marketing mail overload.
            Me.InviaMailPRINOROMarketingAsync(MailDestinatario, oggettoMail, TestoMail, Nothing)
        End Sub
        
        Public Overloads Sub InviaMailPRINOROMarketingAsync(ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal userState As Object)
            If (Me.InviaMailPRINOROMarketingOperationCompleted Is Nothing) Then
                Me.InviaMailPRINOROMarketingOperationCompleted = AddressOf Me.OnInviaMailPRINOROMarketingOperationCompleted
            End If
            ' Has its own callback field and operation name, so completions of the two mail
            ' operations never reach each other's events.
            Me.InvokeAsync("InviaMailPRINOROMarketing", New Object() {MailDestinatario, oggettoMail, TestoMail}, Me.InviaMailPRINOROMarketingOperationCompleted, userState)
        End Sub
        
        Private Sub OnInviaMailPRINOROMarketingOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaMailPRINOROMarketingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed so the handler can read the returned object once Error is
                ' known to be Nothing.
                RaiseEvent InviaMailPRINOROMarketingCompleted(Me, New InviaMailPRINOROMarketingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' One idSoftware string goes in, and the response element is read back into a DataSet by
        ''' the XML serializer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/NotificheAdmin", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotificheAdmin(ByVal idSoftware As String) As DataSet
            Dim results() As Object = Me.Invoke("NotificheAdmin", New Object() {idSoftware})
            ' The cast assumes the response carries a DataSet. When the return element is absent,
            ' the result is Nothing and callers must check for it.
            Return CType(results(0),DataSet)
        End Function
        
        Public Overloads Sub NotificheAdminAsync(ByVal idSoftware As String)
            ' Forwards with Nothing as the state.
            Me.NotificheAdminAsync(idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub NotificheAdminAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.NotificheAdminOperationCompleted Is Nothing) Then
                Me.NotificheAdminOperationCompleted = AddressOf Me.OnNotificheAdminOperationCompleted
            End If
            ' idSoftware is sent under that exact element name, so renaming the parameter in the
            ' signature would change the request.
            Me.InvokeAsync("NotificheAdmin", New Object() {idSoftware}, Me.NotificheAdminOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotificheAdminOperationCompleted(ByVal arg As Object)
            If (Not (Me.NotificheAdminCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' NotificheAdminCompletedEventArgs receives Results so the handler can reach the
                ' DataSet.
                RaiseEvent NotificheAdminCompleted(Me, New NotificheAdminCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request and response shape as NotificheAdmin. Only the operation name and the
        ''' SOAPAction differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/NotificheAdminInglese", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotificheAdminInglese(ByVal idSoftware As String) As DataSet
            Dim results() As Object = Me.Invoke("NotificheAdminInglese", New Object() {idSoftware})
            ' Gives Nothing when the response has no return element, as with NotificheAdmin.
            Return CType(results(0),DataSet)
        End Function
        
        Public Overloads Sub NotificheAdminIngleseAsync(ByVal idSoftware As String)
            Me.NotificheAdminIngleseAsync(idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub NotificheAdminIngleseAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.NotificheAdminIngleseOperationCompleted Is Nothing) Then
                Me.NotificheAdminIngleseOperationCompleted = AddressOf Me.OnNotificheAdminIngleseOperationCompleted
            End If
            ' The callback field for this operation is separate from NotificheAdmin's, so each
            ' language variant raises only its own event.
            Me.InvokeAsync("NotificheAdminInglese", New Object() {idSoftware}, Me.NotificheAdminIngleseOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotificheAdminIngleseOperationCompleted(ByVal arg As Object)
            If (Not (Me.NotificheAdminIngleseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NotificheAdminIngleseCompleted(Me, New NotificheAdminIngleseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Matches NotificheAdmin in parameters and DataSet result. It is told apart from the other
        ''' variants only by its operation name and SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/NotificheAdminSpagnolo", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotificheAdminSpagnolo(ByVal idSoftware As String) As DataSet
            Dim results() As Object = Me.Invoke("NotificheAdminSpagnolo", New Object() {idSoftware})
            ' The cast gives Nothing for a missing element, so callers must check before using the
            ' DataSet.
            Return CType(results(0),DataSet)
        End Function
        
        Public Overloads Sub NotificheAdminSpagnoloAsync(ByVal idSoftware As String)
            Me.NotificheAdminSpagnoloAsync(idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub NotificheAdminSpagnoloAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.NotificheAdminSpagnoloOperationCompleted Is Nothing) Then
                Me.NotificheAdminSpagnoloOperationCompleted = AddressOf Me.OnNotificheAdminSpagnoloOperationCompleted
            End If
            ' The text name must stay equal to NotificheAdminSpagnolo for Invoke to find its SOAP
            ' metadata.
            Me.InvokeAsync("NotificheAdminSpagnolo", New Object() {idSoftware}, Me.NotificheAdminSpagnoloOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotificheAdminSpagnoloOperationCompleted(ByVal arg As Object)
            If (Not (Me.NotificheAdminSpagnoloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NotificheAdminSpagnoloCompleted(Me, New NotificheAdminSpagnoloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Another NotificheAdmin variant with the same idSoftware parameter and DataSet result
        ''' under its own operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/NotificheAdminFrancese", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotificheAdminFrancese(ByVal idSoftware As String) As DataSet
            Dim results() As Object = Me.Invoke("NotificheAdminFrancese", New Object() {idSoftware})
            Return CType(results(0),DataSet)
        End Function
        
        Public Overloads Sub NotificheAdminFranceseAsync(ByVal idSoftware As String)
            Me.NotificheAdminFranceseAsync(idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub NotificheAdminFranceseAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.NotificheAdminFranceseOperationCompleted Is Nothing) Then
                Me.NotificheAdminFranceseOperationCompleted = AddressOf Me.OnNotificheAdminFranceseOperationCompleted
            End If
            ' Uses its own lazily created callback field, like every other operation in this
            ' class.
            Me.InvokeAsync("NotificheAdminFrancese", New Object() {idSoftware}, Me.NotificheAdminFranceseOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotificheAdminFranceseOperationCompleted(ByVal arg As Object)
            If (Not (Me.NotificheAdminFranceseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NotificheAdminFranceseCompleted(Me, New NotificheAdminFranceseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as the other NotificheAdmin variants: one idSoftware element in and a DataSet
        ''' out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/NotificheAdminTedesco", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotificheAdminTedesco(ByVal idSoftware As String) As DataSet
            Dim results() As Object = Me.Invoke("NotificheAdminTedesco", New Object() {idSoftware})
            Return CType(results(0),DataSet)
        End Function
        
        Public Overloads Sub NotificheAdminTedescoAsync(ByVal idSoftware As String)
            Me.NotificheAdminTedescoAsync(idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub NotificheAdminTedescoAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.NotificheAdminTedescoOperationCompleted Is Nothing) Then
                Me.NotificheAdminTedescoOperationCompleted = AddressOf Me.OnNotificheAdminTedescoOperationCompleted
            End If
            ' A non-Nothing userState must still be unique among calls pending on this instance,
            ' across all operations, because the base class tracks them in one place.
            Me.InvokeAsync("NotificheAdminTedesco", New Object() {idSoftware}, Me.NotificheAdminTedescoOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotificheAdminTedescoOperationCompleted(ByVal arg As Object)
            If (Not (Me.NotificheAdminTedescoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NotificheAdminTedescoCompleted(Me, New NotificheAdminTedescoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PartitaIva is sent as the only request element, and the result comes back as a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CreaSeriale", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreaSeriale(ByVal PartitaIva As String) As String
            Dim results() As Object = Me.Invoke("CreaSeriale", New Object() {PartitaIva})
            ' CType to String leaves Nothing as Nothing, so a missing return element reaches the
            ' caller as Nothing, not as an empty string.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CreaSerialeAsync(ByVal PartitaIva As String)
            ' Forwards with Nothing as the state.
            Me.CreaSerialeAsync(PartitaIva, Nothing)
        End Sub
        
        Public Overloads Sub CreaSerialeAsync(ByVal PartitaIva As String, ByVal userState As Object)
            If (Me.CreaSerialeOperationCompleted Is Nothing) Then
                Me.CreaSerialeOperationCompleted = AddressOf Me.OnCreaSerialeOperationCompleted
            End If
            ' The one-element array holds PartitaIva in the position of its only parameter.
            Me.InvokeAsync("CreaSeriale", New Object() {PartitaIva}, Me.CreaSerialeOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreaSerialeOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreaSerialeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' CreaSerialeCompletedEventArgs receives Results so the handler can read the
                ' returned string after checking Error.
                RaiseEvent CreaSerialeCompleted(Me, New CreaSerialeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three strings are sent in the order idLingua, idcategoria, idSoftware. Literal style
        ''' matches elements by name, so each must keep its exact casing, including the lowercase c
        ''' in idcategoria.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/SocialLeggiPrimoLivello", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SocialLeggiPrimoLivello(ByVal idLingua As String, ByVal idcategoria As String, ByVal idSoftware As String) As DataSet
            ' Invoke pairs the three values with parameters by position, so this array order has
            ' to follow the signature.
            Dim results() As Object = Me.Invoke("SocialLeggiPrimoLivello", New Object() {idLingua, idcategoria, idSoftware})
            ' As with the other DataSet operations, a missing return element gives Nothing instead
            ' of an empty DataSet.
            Return CType(results(0),DataSet)
        End Function
        
        Public Overloads Sub SocialLeggiPrimoLivelloAsync(ByVal idLingua As String, ByVal idcategoria As String, ByVal idSoftware As String)
            ' Forwards with Nothing as the state.
            Me.SocialLeggiPrimoLivelloAsync(idLingua, idcategoria, idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub SocialLeggiPrimoLivelloAsync(ByVal idLingua As String, ByVal idcategoria As String, ByVal idSoftware As String, ByVal userState As Object)
            If (Me.SocialLeggiPrimoLivelloOperationCompleted Is Nothing) Then
                Me.SocialLeggiPrimoLivelloOperationCompleted = AddressOf Me.OnSocialLeggiPrimoLivelloOperationCompleted
            End If
            ' The argument order here must match the synchronous call, or the asynchronous request
            ' would send values under the wrong element names.
            Me.InvokeAsync("SocialLeggiPrimoLivello", New Object() {idLingua, idcategoria, idSoftware}, Me.SocialLeggiPrimoLivelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnSocialLeggiPrimoLivelloOperationCompleted(ByVal arg As Object)
            If (Not (Me.SocialLeggiPrimoLivelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed to SocialLeggiPrimoLivelloCompletedEventArgs, so the handler
                ' gets the DataSet on the context captured when the call began.
                RaiseEvent SocialLeggiPrimoLivelloCompleted(Me, New SocialLeggiPrimoLivelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
