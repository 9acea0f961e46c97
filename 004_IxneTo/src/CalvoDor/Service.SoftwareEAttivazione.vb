' Sends calls to a remote SOAP web service through the SoapHttpClientProtocol base class. Each
' call goes out as a document/literal wrapped request, and each operation comes in up to three
' forms. The first is a blocking method that calls Invoke and, when the operation returns data,
' reads element 0 of the results array. The second is an Async overload that passes Nothing as
' user state. The third is an Async overload that creates its completion delegate on first use and
' calls InvokeAsync. When an asynchronous call finishes, the base class calls the matching private
' On...OperationCompleted handler, which raises the public ...Completed event, so callers must
' attach handlers before starting the call. The delegate field and the event of an operation are
' shared by every call made on the same instance, and overlapping calls are told apart only by
' their userState.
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

        '''<remarks/>
        Public Overloads Sub InserisciCodiceAttivazioneAsync(ByVal codiceAttivazione As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione, ByVal userState As Object)
            ' The completion delegate is built only on the first asynchronous call of this
            ' operation and then kept in the field. Every later call on the same instance reuses
            ' that one delegate, which points at the private handler below.
            If (Me.InserisciCodiceAttivazioneOperationCompleted Is Nothing) Then
                Me.InserisciCodiceAttivazioneOperationCompleted = AddressOf Me.OnInserisciCodiceAttivazioneOperationCompleted
            End If
            ' Arguments travel positionally in the object array, so their order must match the
            ' parameters of the class method named by the string. The enum value is written by the
            ' XML serializer using its member name. InvokeAsync returns at once, and faults or
            ' network errors are not thrown here but reported later through the event's Error
            ' property.
            Me.InvokeAsync("InserisciCodiceAttivazione", New Object() {codiceAttivazione, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum}, Me.InserisciCodiceAttivazioneOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' The base class calls this when the request ends by success, failure or cancellation. The
        ''' call is posted through the synchronization context that was current when InvokeAsync
        ''' ran, so in a UI application the event handlers run on the thread that started the call.
        ''' </summary>
        Private Sub OnInserisciCodiceAttivazioneOperationCompleted(ByVal arg As Object)
            ' Visual Basic generates a hidden backing field named after the event with an Event
            ' suffix. Testing that field for Nothing skips the cast and the creation of event
            ' arguments when no handler is attached.
            If (Not (Me.InserisciCodiceAttivazioneCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs typed as Object, so
                ' this cast matches what the base class supplies. Its Results array is not read
                ' here because this operation returns nothing.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only the error, the cancellation flag and the caller's userState are forwarded.
                ' A handler must therefore check e.Error and e.Cancelled itself to tell a failed
                ' or cancelled call from a successful one.
                RaiseEvent InserisciCodiceAttivazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/InserisciSoftware", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub InserisciSoftware(ByVal NomeSoftware As String)
            ' This is a blocking call. The base class finds this method by the given name and
            ' reads its SoapDocumentMethodAttribute for the SOAP action and namespaces. It then
            ' wraps NomeSoftware in a request element and waits for the reply. A SOAP fault
            ' surfaces as a SoapException and a transport failure as a WebException.
            Me.Invoke("InserisciSoftware", New Object() {NomeSoftware})
        End Sub

        '''<remarks/>
        Public Overloads Sub InserisciSoftwareAsync(ByVal NomeSoftware As String)
            ' Because Nothing is passed as the user state, the completion event cannot be matched
            ' back to this particular call. Use the overload with userState when several calls of
            ' this operation may be in flight at once.
            Me.InserisciSoftwareAsync(NomeSoftware, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub InserisciSoftwareAsync(ByVal NomeSoftware As String, ByVal userState As Object)
            If (Me.InserisciSoftwareOperationCompleted Is Nothing) Then
                Me.InserisciSoftwareOperationCompleted = AddressOf Me.OnInserisciSoftwareOperationCompleted
            End If
            ' The string must equal the name of the synchronous method above, because the base
            ' class resolves the SOAP metadata from the method of that name. Renaming one without
            ' the other breaks the call only at run time.
            Me.InvokeAsync("InserisciSoftware", New Object() {NomeSoftware}, Me.InserisciSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OnInserisciSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.InserisciSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no return value, success is signalled only by Error being Nothing and
                ' Cancelled being False in the arguments built here.
                RaiseEvent InserisciSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/cancellaSoftware", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub cancellaSoftware(ByVal idSoftware As String)
            ' The single idSoftware string is the whole request body. Nothing comes back, so the
            ' reply is only checked for a fault, which would be thrown from Invoke.
            Me.Invoke("cancellaSoftware", New Object() {idSoftware})
        End Sub

        '''<remarks/>
        Public Overloads Sub cancellaSoftwareAsync(ByVal idSoftware As String)
            ' Delegates to the overload below with Nothing as user state.
            Me.cancellaSoftwareAsync(idSoftware, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub cancellaSoftwareAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.cancellaSoftwareOperationCompleted Is Nothing) Then
                Me.cancellaSoftwareOperationCompleted = AddressOf Me.OncancellaSoftwareOperationCompleted
            End If
            ' Passing a distinct userState here lets CancelAsync on the base class target this
            ' call. A cancelled call still reaches the handler below, with Cancelled set to True.
            Me.InvokeAsync("cancellaSoftware", New Object() {idSoftware}, Me.cancellaSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OncancellaSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.cancellaSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raised event carries no payload beyond the outcome and the userState passed
                ' to the Async overload.
                RaiseEvent cancellaSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/LeggiUltimaVersioneSoftware", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function LeggiUltimaVersioneSoftware(ByVal idSoftware As String) As String
            ' Invoke returns one array element for the return value followed by any out parameters
            ' of the web method. This operation has only a return value, so the string is at index
            ' 0.
            Dim results() As Object = Me.Invoke("LeggiUltimaVersioneSoftware", New Object() {idSoftware})
            ' For a String element, CType is a plain cast. If the server sends no value the result
            ' is Nothing, so callers must allow for a Nothing return.
            Return CType(results(0), String)
        End Function

        '''<remarks/>
        Public Overloads Sub LeggiUltimaVersioneSoftwareAsync(ByVal idSoftware As String)
            ' Same as the overload below with Nothing as user state, so the result event cannot be
            ' correlated to this call.
            Me.LeggiUltimaVersioneSoftwareAsync(idSoftware, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub LeggiUltimaVersioneSoftwareAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.LeggiUltimaVersioneSoftwareOperationCompleted Is Nothing) Then
                Me.LeggiUltimaVersioneSoftwareOperationCompleted = AddressOf Me.OnLeggiUltimaVersioneSoftwareOperationCompleted
            End If
            ' The delegate set up just above ends in the handler that forwards the Results array,
            ' unlike the handlers of operations without a return value.
            Me.InvokeAsync("LeggiUltimaVersioneSoftware", New Object() {idSoftware}, Me.LeggiUltimaVersioneSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OnLeggiUltimaVersioneSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.LeggiUltimaVersioneSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the operations without a return value, the raw Results array goes into
                ' LeggiUltimaVersioneSoftwareCompletedEventArgs. Handlers therefore read the
                ' returned value from that object rather than from a cast done in this handler.
                RaiseEvent LeggiUltimaVersioneSoftwareCompleted(Me, New LeggiUltimaVersioneSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/IncrementaInstallazioni", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub IncrementaInstallazioni(ByVal idSoftware As String)
            ' The proxy keeps no record of earlier calls. Every invocation, including a repeat
            ' after a timeout, is sent as a separate request to the server.
            Me.Invoke("IncrementaInstallazioni", New Object() {idSoftware})
        End Sub

        '''<remarks/>
        Public Overloads Sub IncrementaInstallazioniAsync(ByVal idSoftware As String)
            ' Forwards with Nothing as user state.
            Me.IncrementaInstallazioniAsync(idSoftware, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub IncrementaInstallazioniAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.IncrementaInstallazioniOperationCompleted Is Nothing) Then
                Me.IncrementaInstallazioniOperationCompleted = AddressOf Me.OnIncrementaInstallazioniOperationCompleted
            End If
            ' As with the blocking form, each asynchronous call sends its own request, and its
            ' outcome arrives through the IncrementaInstallazioniCompleted event.
            Me.InvokeAsync("IncrementaInstallazioni", New Object() {idSoftware}, Me.IncrementaInstallazioniOperationCompleted, userState)
        End Sub

        Private Sub OnIncrementaInstallazioniOperationCompleted(ByVal arg As Object)
            If (Not (Me.IncrementaInstallazioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only the outcome is reported, so a handler cannot learn from these arguments
                ' what the server did with the request.
                RaiseEvent IncrementaInstallazioniCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/LeggiUltimoLinkDownloadSoftware", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function LeggiUltimoLinkDownloadSoftware(ByVal idSoftware As String) As String
            ' The reply is read the same way as in LeggiUltimaVersioneSoftware: the single return
            ' value sits at index 0 of the results array.
            Dim results() As Object = Me.Invoke("LeggiUltimoLinkDownloadSoftware", New Object() {idSoftware})
            ' A missing value in the reply converts to Nothing here, so callers must handle that
            ' case before using the text.
            Return CType(results(0), String)
        End Function

        '''<remarks/>
        Public Overloads Sub LeggiUltimoLinkDownloadSoftwareAsync(ByVal idSoftware As String)
            ' Forwards with Nothing as user state.
            Me.LeggiUltimoLinkDownloadSoftwareAsync(idSoftware, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub LeggiUltimoLinkDownloadSoftwareAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.LeggiUltimoLinkDownloadSoftwareOperationCompleted Is Nothing) Then
                Me.LeggiUltimoLinkDownloadSoftwareOperationCompleted = AddressOf Me.OnLeggiUltimoLinkDownloadSoftwareOperationCompleted
            End If
            ' Completion is routed to the handler below, which packs the Results array into its
            ' own event-argument type.
            Me.InvokeAsync("LeggiUltimoLinkDownloadSoftware", New Object() {idSoftware}, Me.LeggiUltimoLinkDownloadSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OnLeggiUltimoLinkDownloadSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.LeggiUltimoLinkDownloadSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is passed through untouched, and the event-argument class is
                ' responsible for exposing the returned string to handlers.
                RaiseEvent LeggiUltimoLinkDownloadSoftwareCompleted(Me, New LeggiUltimoLinkDownloadSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/aggiornaNomeSoftware", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub aggiornaNomeSoftware(ByVal NomeSoftware As String, ByVal idSoftware As String)
            ' Both arguments are Strings, sent with the name first and then the id. Swapping them
            ' still compiles, so the order here must stay in step with the server operation's
            ' parameters.
            Me.Invoke("aggiornaNomeSoftware", New Object() {NomeSoftware, idSoftware})
        End Sub

        '''<remarks/>
        Public Overloads Sub aggiornaNomeSoftwareAsync(ByVal NomeSoftware As String, ByVal idSoftware As String)
            ' Forwards with Nothing as user state, keeping the same name-then-id order.
            Me.aggiornaNomeSoftwareAsync(NomeSoftware, idSoftware, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub aggiornaNomeSoftwareAsync(ByVal NomeSoftware As String, ByVal idSoftware As String, ByVal userState As Object)
            If (Me.aggiornaNomeSoftwareOperationCompleted Is Nothing) Then
                Me.aggiornaNomeSoftwareOperationCompleted = AddressOf Me.OnaggiornaNomeSoftwareOperationCompleted
            End If
            ' The argument order is the same as in the blocking call. A mismatch between the two
            ' forms would make them behave differently for identical inputs.
            Me.InvokeAsync("aggiornaNomeSoftware", New Object() {NomeSoftware, idSoftware}, Me.aggiornaNomeSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OnaggiornaNomeSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.aggiornaNomeSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A completed event with Error equal to Nothing means only that the server
                ' returned without a fault.
                RaiseEvent aggiornaNomeSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/aggiornaUltimaVersioneSoftware", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub aggiornaUltimaVersioneSoftware(ByVal versione As String, ByVal link As String, ByVal idSoftware As String)
            ' Three Strings are sent in the order versione, link, idSoftware. Because they share
            ' one type, an argument swap is not caught by the compiler.
            Me.Invoke("aggiornaUltimaVersioneSoftware", New Object() {versione, link, idSoftware})
        End Sub

        '''<remarks/>
        Public Overloads Sub aggiornaUltimaVersioneSoftwareAsync(ByVal versione As String, ByVal link As String, ByVal idSoftware As String)
            ' Forwards all three strings unchanged, with Nothing as user state.
            Me.aggiornaUltimaVersioneSoftwareAsync(versione, link, idSoftware, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub aggiornaUltimaVersioneSoftwareAsync(ByVal versione As String, ByVal link As String, ByVal idSoftware As String, ByVal userState As Object)
            If (Me.aggiornaUltimaVersioneSoftwareOperationCompleted Is Nothing) Then
                Me.aggiornaUltimaVersioneSoftwareOperationCompleted = AddressOf Me.OnaggiornaUltimaVersioneSoftwareOperationCompleted
            End If
            ' Same positional order as the blocking form: versione, link, idSoftware.
            Me.InvokeAsync("aggiornaUltimaVersioneSoftware", New Object() {versione, link, idSoftware}, Me.aggiornaUltimaVersioneSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OnaggiornaUltimaVersioneSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.aggiornaUltimaVersioneSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards only the outcome, because the operation has no return value.
                RaiseEvent aggiornaUltimaVersioneSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/InserisciDatiCliente", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub InserisciDatiCliente(ByVal codiceAttivazione As String, ByVal cliente As String, ByVal PartitaIva As String, ByVal citta As String, ByVal indirizzo As String, ByVal cap As String)
            ' Six Strings go out positionally as codiceAttivazione, cliente, PartitaIva, citta,
            ' indirizzo, cap. The proxy does no validation or formatting of any of them before
            ' sending.
            Me.Invoke("InserisciDatiCliente", New Object() {codiceAttivazione, cliente, PartitaIva, citta, indirizzo, cap})
        End Sub

        '''<remarks/>
        Public Overloads Sub InserisciDatiClienteAsync(ByVal codiceAttivazione As String, ByVal cliente As String, ByVal PartitaIva As String, ByVal citta As String, ByVal indirizzo As String, ByVal cap As String)
            ' Forwards all six values with Nothing as user state.
            Me.InserisciDatiClienteAsync(codiceAttivazione, cliente, PartitaIva, citta, indirizzo, cap, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub InserisciDatiClienteAsync(ByVal codiceAttivazione As String, ByVal cliente As String, ByVal PartitaIva As String, ByVal citta As String, ByVal indirizzo As String, ByVal cap As String, ByVal userState As Object)
            If (Me.InserisciDatiClienteOperationCompleted Is Nothing) Then
                Me.InserisciDatiClienteOperationCompleted = AddressOf Me.OnInserisciDatiClienteOperationCompleted
            End If
            ' The parameter order must match the blocking call above, since both name the same
            ' server operation.
            Me.InvokeAsync("InserisciDatiCliente", New Object() {codiceAttivazione, cliente, PartitaIva, citta, indirizzo, cap}, Me.InserisciDatiClienteOperationCompleted, userState)
        End Sub

        Private Sub OnInserisciDatiClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.InserisciDatiClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event reports only whether the call faulted or was cancelled.
                RaiseEvent InserisciDatiClienteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/ProcediAdAttivazioneDefinitiva", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub ProcediAdAttivazioneDefinitiva(ByVal codiceAttivazione As String)
            ' This method and ProcediAdAttivazioneTrial take the same single argument and differ
            ' only in the operation name. The name string and the SOAP action in the attribute are
            ' the only things that select which one runs on the server.
            Me.Invoke("ProcediAdAttivazioneDefinitiva", New Object() {codiceAttivazione})
        End Sub

        '''<remarks/>
        Public Overloads Sub ProcediAdAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String)
            ' Forwards with Nothing as user state.
            Me.ProcediAdAttivazioneDefinitivaAsync(codiceAttivazione, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub ProcediAdAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.ProcediAdAttivazioneDefinitivaOperationCompleted Is Nothing) Then
                Me.ProcediAdAttivazioneDefinitivaOperationCompleted = AddressOf Me.OnProcediAdAttivazioneDefinitivaOperationCompleted
            End If
            ' The operation name string selects the definitive variant, so it must not be confused
            ' with the trial variant further down.
            Me.InvokeAsync("ProcediAdAttivazioneDefinitiva", New Object() {codiceAttivazione}, Me.ProcediAdAttivazioneDefinitivaOperationCompleted, userState)
        End Sub

        Private Sub OnProcediAdAttivazioneDefinitivaOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProcediAdAttivazioneDefinitivaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ProcediAdAttivazioneDefinitivaCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/ProcediAdAttivazioneTrial", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub ProcediAdAttivazioneTrial(ByVal codiceAttivazione As String)
            ' The request has the same shape as ProcediAdAttivazioneDefinitiva. Only the operation
            ' name and the SOAP action in the attribute differ.
            Me.Invoke("ProcediAdAttivazioneTrial", New Object() {codiceAttivazione})
        End Sub

        '''<remarks/>
        Public Overloads Sub ProcediAdAttivazioneTrialAsync(ByVal codiceAttivazione As String)
            ' Forwards with Nothing as user state.
            Me.ProcediAdAttivazioneTrialAsync(codiceAttivazione, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub ProcediAdAttivazioneTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.ProcediAdAttivazioneTrialOperationCompleted Is Nothing) Then
                Me.ProcediAdAttivazioneTrialOperationCompleted = AddressOf Me.OnProcediAdAttivazioneTrialOperationCompleted
            End If
            ' Completion is reported through ProcediAdAttivazioneTrialCompleted, which is separate
            ' from the definitive variant's event, so handlers must be attached to the right one.
            Me.InvokeAsync("ProcediAdAttivazioneTrial", New Object() {codiceAttivazione}, Me.ProcediAdAttivazioneTrialOperationCompleted, userState)
        End Sub

        Private Sub OnProcediAdAttivazioneTrialOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProcediAdAttivazioneTrialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ProcediAdAttivazioneTrialCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/ModificaPostazioniAbilitabiliAttive", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub ModificaPostazioniAbilitabiliAttive(ByVal codiceAttivazione As String, ByVal PostazioniAbiltabili As String)
            ' PostazioniAbiltabili is sent as a String rather than a number. Any conversion of a
            ' count to text therefore happens in the caller, and the proxy passes the text
            ' unchanged.
            Me.Invoke("ModificaPostazioniAbilitabiliAttive", New Object() {codiceAttivazione, PostazioniAbiltabili})
        End Sub

        '''<remarks/>
        Public Overloads Sub ModificaPostazioniAbilitabiliAttiveAsync(ByVal codiceAttivazione As String, ByVal PostazioniAbiltabili As String)
            ' Forwards both strings with Nothing as user state.
            Me.ModificaPostazioniAbilitabiliAttiveAsync(codiceAttivazione, PostazioniAbiltabili, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub ModificaPostazioniAbilitabiliAttiveAsync(ByVal codiceAttivazione As String, ByVal PostazioniAbiltabili As String, ByVal userState As Object)
            If (Me.ModificaPostazioniAbilitabiliAttiveOperationCompleted Is Nothing) Then
                Me.ModificaPostazioniAbilitabiliAttiveOperationCompleted = AddressOf Me.OnModificaPostazioniAbilitabiliAttiveOperationCompleted
            End If
            ' The argument order is codiceAttivazione first, then the workstation value, matching
            ' the blocking call.
            Me.InvokeAsync("ModificaPostazioniAbilitabiliAttive", New Object() {codiceAttivazione, PostazioniAbiltabili}, Me.ModificaPostazioniAbilitabiliAttiveOperationCompleted, userState)
        End Sub

        Private Sub OnModificaPostazioniAbilitabiliAttiveOperationCompleted(ByVal arg As Object)
            If (Not (Me.ModificaPostazioniAbilitabiliAttiveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ModificaPostazioniAbilitabiliAttiveCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/ControlloAttivazioneDefinitiva", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function ControlloAttivazioneDefinitiva(ByVal codiceAttivazione As String) As Boolean
            ' The response's single Boolean is the first element of the results array.
            Dim results() As Object = Me.Invoke("ControlloAttivazioneDefinitiva", New Object() {codiceAttivazione})
            ' CType follows Visual Basic conversion rules, so Nothing in results(0) becomes False.
            ' That case looks the same to a caller as a real False reply.
            Return CType(results(0), Boolean)
        End Function

        '''<remarks/>
        Public Overloads Sub ControlloAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String)
            ' Forwards with Nothing as user state.
            Me.ControlloAttivazioneDefinitivaAsync(codiceAttivazione, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub ControlloAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.ControlloAttivazioneDefinitivaOperationCompleted Is Nothing) Then
                Me.ControlloAttivazioneDefinitivaOperationCompleted = AddressOf Me.OnControlloAttivazioneDefinitivaOperationCompleted
            End If
            ' The Boolean result is not returned here. It reaches callers through the event
            ' arguments built in the handler below.
            Me.InvokeAsync("ControlloAttivazioneDefinitiva", New Object() {codiceAttivazione}, Me.ControlloAttivazioneDefinitivaOperationCompleted, userState)
        End Sub

        Private Sub OnControlloAttivazioneDefinitivaOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControlloAttivazioneDefinitivaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is passed to
                ' ControlloAttivazioneDefinitivaCompletedEventArgs, which is where handlers find
                ' the Boolean.
                RaiseEvent ControlloAttivazioneDefinitivaCompleted(Me, New ControlloAttivazioneDefinitivaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/ControlloAttivazioneTrial", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function ControlloAttivazioneTrial(ByVal codiceAttivazione As String) As Boolean
            ' The trial check reads its reply the same way as the definitive check: one value at
            ' index 0.
            Dim results() As Object = Me.Invoke("ControlloAttivazioneTrial", New Object() {codiceAttivazione})
            ' As with the definitive check, Nothing converts to False under Visual Basic rules.
            Return CType(results(0), Boolean)
        End Function

        '''<remarks/>
        Public Overloads Sub ControlloAttivazioneTrialAsync(ByVal codiceAttivazione As String)
            ' Forwards with Nothing as user state.
            Me.ControlloAttivazioneTrialAsync(codiceAttivazione, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub ControlloAttivazioneTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.ControlloAttivazioneTrialOperationCompleted Is Nothing) Then
                Me.ControlloAttivazioneTrialOperationCompleted = AddressOf Me.OnControlloAttivazioneTrialOperationCompleted
            End If
            Me.InvokeAsync("ControlloAttivazioneTrial", New Object() {codiceAttivazione}, Me.ControlloAttivazioneTrialOperationCompleted, userState)
        End Sub

        Private Sub OnControlloAttivazioneTrialOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControlloAttivazioneTrialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array goes unchanged into
                ' ControlloAttivazioneTrialCompletedEventArgs.
                RaiseEvent ControlloAttivazioneTrialCompleted(Me, New ControlloAttivazioneTrialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/PostazioneAbilitateResidue", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function PostazioneAbilitateResidue(ByVal codiceAttivazione As String) As Integer
            ' The count comes back as the only element of the results array.
            Dim results() As Object = Me.Invoke("PostazioneAbilitateResidue", New Object() {codiceAttivazione})
            ' CType to Integer turns Nothing into 0. For example, an empty reply and a server
            ' answer of 0 remaining both return 0.
            Return CType(results(0), Integer)
        End Function

        '''<remarks/>
        Public Overloads Sub PostazioneAbilitateResidueAsync(ByVal codiceAttivazione As String)
            ' Forwards with Nothing as user state.
            Me.PostazioneAbilitateResidueAsync(codiceAttivazione, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub PostazioneAbilitateResidueAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.PostazioneAbilitateResidueOperationCompleted Is Nothing) Then
                Me.PostazioneAbilitateResidueOperationCompleted = AddressOf Me.OnPostazioneAbilitateResidueOperationCompleted
            End If
            Me.InvokeAsync("PostazioneAbilitateResidue", New Object() {codiceAttivazione}, Me.PostazioneAbilitateResidueOperationCompleted, userState)
        End Sub

        Private Sub OnPostazioneAbilitateResidueOperationCompleted(ByVal arg As Object)
            If (Not (Me.PostazioneAbilitateResidueCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the count from PostazioneAbilitateResidueCompletedEventArgs, built
                ' from the raw Results array.
                RaiseEvent PostazioneAbilitateResidueCompleted(Me, New PostazioneAbilitateResidueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/PostazioneAbilitateResidueTrial", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function PostazioneAbilitateResidueTrial(ByVal codiceAttivazione As String) As Integer
            ' Same reply shape as PostazioneAbilitateResidue, but a different server operation is
            ' selected by the name string and the attribute.
            Dim results() As Object = Me.Invoke("PostazioneAbilitateResidueTrial", New Object() {codiceAttivazione})
            ' Nothing converts to 0 here too, following Visual Basic conversion rules.
            Return CType(results(0), Integer)
        End Function

        '''<remarks/>
        Public Overloads Sub PostazioneAbilitateResidueTrialAsync(ByVal codiceAttivazione As String)
            ' Forwards with Nothing as user state.
            Me.PostazioneAbilitateResidueTrialAsync(codiceAttivazione, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub PostazioneAbilitateResidueTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' As in every other operation, the delegate is created on the first asynchronous call
            ' and reused for later calls on this instance.
            If (Me.PostazioneAbilitateResidueTrialOperationCompleted Is Nothing) Then
                Me.PostazioneAbilitateResidueTrialOperationCompleted = AddressOf Me.OnPostazioneAbilitateResidueTrialOperationCompleted
            End If
            ' The completion delegate set above decides which handler receives the result of this
            ' trial count request.
            Me.InvokeAsync("PostazioneAbilitateResidueTrial", New Object() {codiceAttivazione}, Me.PostazioneAbilitateResidueTrialOperationCompleted, userState)
        End Sub

    End Class

End Namespace
