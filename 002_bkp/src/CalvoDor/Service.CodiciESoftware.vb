' Client proxy for a SOAP web service that manages software entries, activation codes, trial and
' definitive activation, customer data and installation counts, all bound as document/literal
' wrapped calls under one XML namespace. Most operations come as a set: a synchronous method
' passes its arguments as an ordered object array to Invoke, and two Async overloads that funnel
' into the userState overload, which lazily caches a completion delegate and calls InvokeAsync.
' When the request ends, the private On...OperationCompleted handler unpacks the
' InvokeCompletedEventArgs and raises the matching Completed event. The cached delegate fields and
' the event backing fields are shared by every call to the same operation on one instance.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CalvoDor
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Declaring the event with a named delegate fixes the handler signature to
        ''' SocialLeggiGalleryCompletedEventHandler; VB also creates a hidden
        ''' SocialLeggiGalleryCompletedEvent field that stays Nothing until a handler is attached,
        ''' the same kind of field the completion handlers below test before raising.
        ''' </summary>
        Public Event SocialLeggiGalleryCompleted As SocialLeggiGalleryCompletedEventHandler
        
        ''' <summary>
        ''' Handlers must match LeggiAccountSkebbyCompletedEventHandler; its hidden
        ''' LeggiAccountSkebbyCompletedEvent field is Nothing while no one subscribes.
        ''' </summary>
        Public Event LeggiAccountSkebbyCompleted As LeggiAccountSkebbyCompletedEventHandler
        
        ''' <summary>
        ''' Handlers must match InviaMailCompletedEventHandler; attaching one with AddHandler fills
        ''' the hidden InviaMailCompletedEvent field.
        ''' </summary>
        Public Event InviaMailCompleted As InviaMailCompletedEventHandler
        
        ''' <summary>
        ''' Handlers must match CheckSMTPCompletedEventHandler, with the same hidden-field behaviour
        ''' as the events above.
        ''' </summary>
        Public Event CheckSMTPCompleted As CheckSMTPCompletedEventHandler
        
        ''' <summary>
        ''' The first attribute argument is the SOAPAction header sent with the request;
        ''' RequestNamespace and ResponseNamespace set the namespace of the wrapper elements,
        ''' Literal means the body is plain XmlSerializer output, and Wrapped puts all parameters
        ''' inside one element named after the operation. These values must match the server's WSDL,
        ''' or the server cannot bind the request to its method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InserisciCodiceAttivazioneConImpostazioneGiorniTrial", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InserisciCodiceAttivazioneConImpostazioneGiorniTrial(ByVal codiceAttivazione As String, ByVal ScadenzaTrial As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
            ' Invoke finds this method by the name string through reflection to read its
            ' serialization metadata, so the string must equal the method's own name and the array
            ' must list the arguments in the signature's order. Parameter names become element
            ' names, and the enum value is written as its member name. A server fault surfaces
            ' here as a SoapException.
            Me.Invoke("InserisciCodiceAttivazioneConImpostazioneGiorniTrial", New Object() {codiceAttivazione, ScadenzaTrial, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum})
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState, so a Completed handler cannot tell concurrent calls of this
        ''' operation apart by their state.
        ''' </summary>
        Public Overloads Sub InserisciCodiceAttivazioneConImpostazioneGiorniTrialAsync(ByVal codiceAttivazione As String, ByVal ScadenzaTrial As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
            Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialAsync(codiceAttivazione, ScadenzaTrial, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels unchanged to the Completed event's UserState, which lets a caller
        ''' match a result to the request that started it.
        ''' </summary>
        Public Overloads Sub InserisciCodiceAttivazioneConImpostazioneGiorniTrialAsync(ByVal codiceAttivazione As String, ByVal ScadenzaTrial As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione, ByVal userState As Object)
            ' The delegate is built on the first call and cached in the field, so every later call
            ' reuses the same callback.
            If (Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted Is Nothing) Then
                Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted = AddressOf Me.OnInserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted
            End If
            ' InvokeAsync returns at once. The array is serialized against the metadata of the
            ' synchronous method named by the string, so it needs the same six values in the same
            ' order. Completion is posted through the SynchronizationContext captured at call
            ' time, so in a UI application the callback runs on the UI thread.
            Me.InvokeAsync("InserisciCodiceAttivazioneConImpostazioneGiorniTrial", New Object() {codiceAttivazione, ScadenzaTrial, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum}, Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback handed to InvokeAsync; the framework passes an InvokeCompletedEventArgs as arg,
        ''' which the CType below relies on.
        ''' </summary>
        Private Sub OnInserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted(ByVal arg As Object)
            ' Testing the hidden event field skips building event arguments when nobody has
            ' subscribed; in that case the outcome, including any error, is dropped.
            If (Not (Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation returns nothing, so only Error, Cancelled and UserState are
                ' forwarded; handlers must check Error and Cancelled before treating the call as
                ' successful.
                RaiseEvent InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding pattern as the trial variant but without ScadenzaTrial, so the wrapper
        ''' element carries five children instead of six.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InserisciCodiceAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InserisciCodiceAttivazione(ByVal codiceAttivazione As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
            ' Example: the array {codiceAttivazione, email, ClienteAdmin, idSoftware,
            ' TipoAttivazioneEnum} maps position by position onto the five parameters; swapping
            ' email and ClienteAdmin here would still compile, because both are strings, but each
            ' value would go out under the other's element name.
            Me.Invoke("InserisciCodiceAttivazione", New Object() {codiceAttivazione, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum})
        End Sub
        
        ''' <summary>
        ''' Shorthand that forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub InserisciCodiceAttivazioneAsync(ByVal codiceAttivazione As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
            Me.InserisciCodiceAttivazioneAsync(codiceAttivazione, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum, Nothing)
        End Sub
        
        ''' <summary>
        ''' Goes through the same lazy-delegate and InvokeAsync steps as the other operations, keyed
        ''' by this operation's own field and handler.
        ''' </summary>
        Public Overloads Sub InserisciCodiceAttivazioneAsync(ByVal codiceAttivazione As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione, ByVal userState As Object)
            ' The field holds Nothing until the first asynchronous call and keeps the delegate
            ' afterwards.
            If (Me.InserisciCodiceAttivazioneOperationCompleted Is Nothing) Then
                Me.InserisciCodiceAttivazioneOperationCompleted = AddressOf Me.OnInserisciCodiceAttivazioneOperationCompleted
            End If
            ' Same five values in the same order as the synchronous call, followed by the cached
            ' callback and the caller's state.
            Me.InvokeAsync("InserisciCodiceAttivazione", New Object() {codiceAttivazione, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum}, Me.InserisciCodiceAttivazioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous request finishes, whether it succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnInserisciCodiceAttivazioneOperationCompleted(ByVal arg As Object)
            ' With no subscriber, nothing is built or raised.
            If (Not (Me.InserisciCodiceAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies only status and state into the event, because the operation returns no
                ' data.
                RaiseEvent InserisciCodiceAttivazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction and wrapper use the name InserisciSoftware; the single string argument is
        ''' sent as the NomeSoftware element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InserisciSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InserisciSoftware(ByVal NomeSoftware As String)
            ' One-element array; its position must match the single parameter.
            Me.Invoke("InserisciSoftware", New Object() {NomeSoftware})
        End Sub
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub InserisciSoftwareAsync(ByVal NomeSoftware As String)
            Me.InserisciSoftwareAsync(NomeSoftware, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous pattern, with its own cached delegate for this operation.
        ''' </summary>
        Public Overloads Sub InserisciSoftwareAsync(ByVal NomeSoftware As String, ByVal userState As Object)
            ' Builds the delegate only on the first asynchronous call.
            If (Me.InserisciSoftwareOperationCompleted Is Nothing) Then
                Me.InserisciSoftwareOperationCompleted = AddressOf Me.OnInserisciSoftwareOperationCompleted
            End If
            ' The callback receives the outcome later; this line returns before the server
            ' replies.
            Me.InvokeAsync("InserisciSoftware", New Object() {NomeSoftware}, Me.InserisciSoftwareOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the framework arguments into the public Completed event.
        ''' </summary>
        Private Sub OnInserisciSoftwareOperationCompleted(ByVal arg As Object)
            ' Skips the work when no handler is attached.
            If (Not (Me.InserisciSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No return value, so the base AsyncCompletedEventArgs is enough.
                RaiseEvent InserisciSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAPAction and element names start with a lowercase c; XML names are case-sensitive,
        ''' so the spelling here must match the server exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/cancellaSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub cancellaSoftware(ByVal idSoftware As String)
            ' The name string is looked up against this method, so it keeps the lowercase form
            ' too.
            Me.Invoke("cancellaSoftware", New Object() {idSoftware})
        End Sub
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub cancellaSoftwareAsync(ByVal idSoftware As String)
            Me.cancellaSoftwareAsync(idSoftware, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback on first use, then starts the request without waiting.
        ''' </summary>
        Public Overloads Sub cancellaSoftwareAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.cancellaSoftwareOperationCompleted Is Nothing) Then
                Me.cancellaSoftwareOperationCompleted = AddressOf Me.OncancellaSoftwareOperationCompleted
            End If
            ' The argument array has one entry, idSoftware.
            Me.InvokeAsync("cancellaSoftware", New Object() {idSoftware}, Me.cancellaSoftwareOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the asynchronous cancellaSoftware call.
        ''' </summary>
        Private Sub OncancellaSoftwareOperationCompleted(ByVal arg As Object)
            ' No subscriber means no event.
            If (Not (Me.cancellaSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only status and user state are passed on.
                RaiseEvent cancellaSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the operations above, this one returns a string, read from the response wrapper.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/LeggiUltimaVersioneSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LeggiUltimaVersioneSoftware(ByVal idSoftware As String) As String
            ' Invoke returns the deserialized response parts as an object array; index 0 holds the
            ' method's return value.
            Dim results() As Object = Me.Invoke("LeggiUltimaVersioneSoftware", New Object() {idSoftware})
            ' If the response has no value, results(0) is Nothing and CType returns Nothing rather
            ' than an empty string, so callers should handle both.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub LeggiUltimaVersioneSoftwareAsync(ByVal idSoftware As String)
            Me.LeggiUltimaVersioneSoftwareAsync(idSoftware, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-delegate pattern; the returned string reaches the caller only through the
        ''' Completed event.
        ''' </summary>
        Public Overloads Sub LeggiUltimaVersioneSoftwareAsync(ByVal idSoftware As String, ByVal userState As Object)
            ' The delegate is created once per instance.
            If (Me.LeggiUltimaVersioneSoftwareOperationCompleted Is Nothing) Then
                Me.LeggiUltimaVersioneSoftwareOperationCompleted = AddressOf Me.OnLeggiUltimaVersioneSoftwareOperationCompleted
            End If
            ' Sends idSoftware as the only argument.
            Me.InvokeAsync("LeggiUltimaVersioneSoftware", New Object() {idSoftware}, Me.LeggiUltimaVersioneSoftwareOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the finished call, including its Results array.
        ''' </summary>
        Private Sub OnLeggiUltimaVersioneSoftwareOperationCompleted(ByVal arg As Object)
            ' Without a handler, the returned string is discarded.
            If (Not (Me.LeggiUltimaVersioneSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes invokeArgs.Results, so a handler reads the version string from the custom
                ' args type instead of from a base AsyncCompletedEventArgs.
                RaiseEvent LeggiUltimaVersioneSoftwareCompleted(Me, New LeggiUltimaVersioneSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Operation with no return value; the server's response carries no data for the client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/IncrementaInstallazioni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub IncrementaInstallazioni(ByVal idSoftware As String)
            ' Each synchronous call sends one request; calling it twice sends two separate
            ' requests.
            Me.Invoke("IncrementaInstallazioni", New Object() {idSoftware})
        End Sub
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub IncrementaInstallazioniAsync(ByVal idSoftware As String)
            Me.IncrementaInstallazioniAsync(idSoftware, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request and returns at once; the outcome arrives through the Completed event.
        ''' </summary>
        Public Overloads Sub IncrementaInstallazioniAsync(ByVal idSoftware As String, ByVal userState As Object)
            ' Reuses the cached callback after the first call.
            If (Me.IncrementaInstallazioniOperationCompleted Is Nothing) Then
                Me.IncrementaInstallazioniOperationCompleted = AddressOf Me.OnIncrementaInstallazioniOperationCompleted
            End If
            ' One-element argument array holding idSoftware.
            Me.InvokeAsync("IncrementaInstallazioni", New Object() {idSoftware}, Me.IncrementaInstallazioniOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the asynchronous IncrementaInstallazioni call.
        ''' </summary>
        Private Sub OnIncrementaInstallazioniOperationCompleted(ByVal arg As Object)
            ' Skipped when nobody subscribes.
            If (Not (Me.IncrementaInstallazioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Status only, since no result is returned.
                RaiseEvent IncrementaInstallazioniCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a string from the server, read in the same way as LeggiUltimaVersioneSoftware.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/LeggiUltimoLinkDownloadSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LeggiUltimoLinkDownloadSoftware(ByVal idSoftware As String) As String
            ' Index 0 of the returned array holds the operation's return value.
            Dim results() As Object = Me.Invoke("LeggiUltimoLinkDownloadSoftware", New Object() {idSoftware})
            ' The cast yields Nothing when the response element is empty or absent.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub LeggiUltimoLinkDownloadSoftwareAsync(ByVal idSoftware As String)
            Me.LeggiUltimoLinkDownloadSoftwareAsync(idSoftware, Nothing)
        End Sub
        
        ''' <summary>
        ''' The returned string reaches the caller through the Completed event's custom args.
        ''' </summary>
        Public Overloads Sub LeggiUltimoLinkDownloadSoftwareAsync(ByVal idSoftware As String, ByVal userState As Object)
            ' Creates the callback only once per instance.
            If (Me.LeggiUltimoLinkDownloadSoftwareOperationCompleted Is Nothing) Then
                Me.LeggiUltimoLinkDownloadSoftwareOperationCompleted = AddressOf Me.OnLeggiUltimoLinkDownloadSoftwareOperationCompleted
            End If
            ' Sends idSoftware as the single argument.
            Me.InvokeAsync("LeggiUltimoLinkDownloadSoftware", New Object() {idSoftware}, Me.LeggiUltimoLinkDownloadSoftwareOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the finished call together with its Results.
        ''' </summary>
        Private Sub OnLeggiUltimoLinkDownloadSoftwareOperationCompleted(ByVal arg As Object)
            ' The result is lost if no handler is attached.
            If (Not (Me.LeggiUltimoLinkDownloadSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results go into the custom args so a handler can read the returned string.
                RaiseEvent LeggiUltimoLinkDownloadSoftwareCompleted(Me, New LeggiUltimoLinkDownloadSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the new name first and the id second, the reverse of the id-first order used
        ''' elsewhere in this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/aggiornaNomeSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub aggiornaNomeSoftware(ByVal NomeSoftware As String, ByVal idSoftware As String)
            ' Example: aggiornaNomeSoftware("Nuovo", "7") sends NomeSoftware = "Nuovo" and
            ' idSoftware = "7"; swapping the values would compile, because both are strings, and
            ' the server would receive "7" as the name.
            Me.Invoke("aggiornaNomeSoftware", New Object() {NomeSoftware, idSoftware})
        End Sub
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub aggiornaNomeSoftwareAsync(ByVal NomeSoftware As String, ByVal idSoftware As String)
            Me.aggiornaNomeSoftwareAsync(NomeSoftware, idSoftware, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern as the other operations, with this operation's own cached delegate.
        ''' </summary>
        Public Overloads Sub aggiornaNomeSoftwareAsync(ByVal NomeSoftware As String, ByVal idSoftware As String, ByVal userState As Object)
            ' The field stays Nothing until the first asynchronous call.
            If (Me.aggiornaNomeSoftwareOperationCompleted Is Nothing) Then
                Me.aggiornaNomeSoftwareOperationCompleted = AddressOf Me.OnaggiornaNomeSoftwareOperationCompleted
            End If
            ' Array order matches the synchronous method: name first, then id.
            Me.InvokeAsync("aggiornaNomeSoftware", New Object() {NomeSoftware, idSoftware}, Me.aggiornaNomeSoftwareOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the asynchronous rename.
        ''' </summary>
        Private Sub OnaggiornaNomeSoftwareOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.aggiornaNomeSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No return value, so only status is forwarded.
                RaiseEvent aggiornaNomeSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three string arguments, versione, link and idSoftware, sent in that order in the wrapper
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/aggiornaUltimaVersioneSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub aggiornaUltimaVersioneSoftware(ByVal versione As String, ByVal link As String, ByVal idSoftware As String)
            ' All three are strings, so a reordered array compiles but stores the link as the
            ' version, or the reverse.
            Me.Invoke("aggiornaUltimaVersioneSoftware", New Object() {versione, link, idSoftware})
        End Sub
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub aggiornaUltimaVersioneSoftwareAsync(ByVal versione As String, ByVal link As String, ByVal idSoftware As String)
            Me.aggiornaUltimaVersioneSoftwareAsync(versione, link, idSoftware, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the update without waiting; the Completed event reports the outcome.
        ''' </summary>
        Public Overloads Sub aggiornaUltimaVersioneSoftwareAsync(ByVal versione As String, ByVal link As String, ByVal idSoftware As String, ByVal userState As Object)
            ' Creates the callback once per instance.
            If (Me.aggiornaUltimaVersioneSoftwareOperationCompleted Is Nothing) Then
                Me.aggiornaUltimaVersioneSoftwareOperationCompleted = AddressOf Me.OnaggiornaUltimaVersioneSoftwareOperationCompleted
            End If
            ' Same three values and order as the synchronous call.
            Me.InvokeAsync("aggiornaUltimaVersioneSoftware", New Object() {versione, link, idSoftware}, Me.aggiornaUltimaVersioneSoftwareOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the asynchronous version update.
        ''' </summary>
        Private Sub OnaggiornaUltimaVersioneSoftwareOperationCompleted(ByVal arg As Object)
            ' Does nothing when no handler is attached.
            If (Not (Me.aggiornaUltimaVersioneSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Status only, since the operation returns no data.
                RaiseEvent aggiornaUltimaVersioneSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six string arguments, with the activation code first and the customer fields after it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InserisciDatiCliente", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InserisciDatiCliente(ByVal codiceAttivazione As String, ByVal cliente As String, ByVal PartitaIva As String, ByVal citta As String, ByVal indirizzo As String, ByVal cap As String)
            ' Every element is a string, so the compiler cannot catch a reordering; the array must
            ' follow the signature exactly.
            Me.Invoke("InserisciDatiCliente", New Object() {codiceAttivazione, cliente, PartitaIva, citta, indirizzo, cap})
        End Sub
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub InserisciDatiClienteAsync(ByVal codiceAttivazione As String, ByVal cliente As String, ByVal PartitaIva As String, ByVal citta As String, ByVal indirizzo As String, ByVal cap As String)
            Me.InserisciDatiClienteAsync(codiceAttivazione, cliente, PartitaIva, citta, indirizzo, cap, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-delegate and InvokeAsync steps, keyed to this operation's field.
        ''' </summary>
        Public Overloads Sub InserisciDatiClienteAsync(ByVal codiceAttivazione As String, ByVal cliente As String, ByVal PartitaIva As String, ByVal citta As String, ByVal indirizzo As String, ByVal cap As String, ByVal userState As Object)
            ' The delegate is built on the first asynchronous call only.
            If (Me.InserisciDatiClienteOperationCompleted Is Nothing) Then
                Me.InserisciDatiClienteOperationCompleted = AddressOf Me.OnInserisciDatiClienteOperationCompleted
            End If
            ' Same six values in the same order as the synchronous method.
            Me.InvokeAsync("InserisciDatiCliente", New Object() {codiceAttivazione, cliente, PartitaIva, citta, indirizzo, cap}, Me.InserisciDatiClienteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the asynchronous customer-data call.
        ''' </summary>
        Private Sub OnInserisciDatiClienteOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.InserisciDatiClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Status and user state only.
                RaiseEvent InserisciDatiClienteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the activation code; the response carries no data back to the client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ProcediAdAttivazioneDefinitiva", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ProcediAdAttivazioneDefinitiva(ByVal codiceAttivazione As String)
            ' One-element argument array.
            Me.Invoke("ProcediAdAttivazioneDefinitiva", New Object() {codiceAttivazione})
        End Sub
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub ProcediAdAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String)
            Me.ProcediAdAttivazioneDefinitivaAsync(codiceAttivazione, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request and returns; errors appear only in the Completed event's Error.
        ''' </summary>
        Public Overloads Sub ProcediAdAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' Reuses the cached callback after the first call.
            If (Me.ProcediAdAttivazioneDefinitivaOperationCompleted Is Nothing) Then
                Me.ProcediAdAttivazioneDefinitivaOperationCompleted = AddressOf Me.OnProcediAdAttivazioneDefinitivaOperationCompleted
            End If
            ' Sends codiceAttivazione as the only argument.
            Me.InvokeAsync("ProcediAdAttivazioneDefinitiva", New Object() {codiceAttivazione}, Me.ProcediAdAttivazioneDefinitivaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the asynchronous definitive activation.
        ''' </summary>
        Private Sub OnProcediAdAttivazioneDefinitivaOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, a failure here goes unnoticed.
            If (Not (Me.ProcediAdAttivazioneDefinitivaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards status only.
                RaiseEvent ProcediAdAttivazioneDefinitivaCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as ProcediAdAttivazioneDefinitiva but with a different SOAPAction, so the two
        ''' are distinguished only by the operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ProcediAdAttivazioneTrial", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ProcediAdAttivazioneTrial(ByVal codiceAttivazione As String)
            ' The name string selects which server operation runs, so it must not be mixed up with
            ' the definitive variant.
            Me.Invoke("ProcediAdAttivazioneTrial", New Object() {codiceAttivazione})
        End Sub
        
        ''' <summary>
        ''' Forwards with a Nothing userState.
        ''' </summary>
        Public Overloads Sub ProcediAdAttivazioneTrialAsync(ByVal codiceAttivazione As String)
            Me.ProcediAdAttivazioneTrialAsync(codiceAttivazione, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous pattern with its own cached delegate.
        ''' </summary>
        Public Overloads Sub ProcediAdAttivazioneTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' The field is filled once per instance.
            If (Me.ProcediAdAttivazioneTrialOperationCompleted Is Nothing) Then
                Me.ProcediAdAttivazioneTrialOperationCompleted = AddressOf Me.OnProcediAdAttivazioneTrialOperationCompleted
            End If
            ' Sends the activation code as the single argument.
            Me.InvokeAsync("ProcediAdAttivazioneTrial", New Object() {codiceAttivazione}, Me.ProcediAdAttivazioneTrialOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the asynchronous trial activation.
        ''' </summary>
        Private Sub OnProcediAdAttivazioneTrialOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.ProcediAdAttivazioneTrialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards status and user state only.
                RaiseEvent ProcediAdAttivazioneTrialCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the activation code and the PostazioniAbiltabili value as two strings; the
        ''' parameter name, spelling included, becomes the XML element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ModificaPostazioniAbilitabiliAttive", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ModificaPostazioniAbilitabiliAttive(ByVal codiceAttivazione As String, ByVal PostazioniAbiltabili As String)
            ' Blocks the calling thread until the server replies or the client's Timeout expires.
            Me.Invoke("ModificaPostazioniAbilitabiliAttive", New Object() {codiceAttivazione, PostazioniAbiltabili})
        End Sub
        
    End Class
    
End Namespace
