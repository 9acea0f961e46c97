Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CalvoDor
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Client-side proxy in which the SoapHttpClientProtocol base class turns each method call
        ''' into a SOAP request and parses the reply. For most operations there are three entry
        ''' points: a blocking method that calls Invoke, an Async overload without a user state, and
        ''' an Async overload that calls InvokeAsync. Each of these packs its arguments into an
        ''' object array in declaration order and names the remote operation by a string. On
        ''' completion, a private handler converts the base class's InvokeCompletedEventArgs into a
        ''' public event. Query operations put their result in a per-operation event-args type,
        ''' while write and delete operations pass on only the error, the cancellation flag and the
        ''' user state. Each operation's callback delegate lives in a field that is filled on first
        ''' use and then shared by later asynchronous calls.
        ''' </summary>
        Public Overloads Sub restituisciFasciaOrariaAsync(ByVal piva As String, ByVal t As String, ByVal userState As Object)
            ' The completion delegate is created on the first asynchronous call and stored in the
            ' field, so later calls of restituisciFasciaOrariaAsync reuse that one delegate while
            ' the field stays set.
            If (Me.restituisciFasciaOrariaOperationCompleted Is Nothing) Then
                Me.restituisciFasciaOrariaOperationCompleted = AddressOf Me.OnrestituisciFasciaOrariaOperationCompleted
            End If
            ' InvokeAsync returns at once; when the reply or an error arrives, the base class
            ' calls the stored delegate with an InvokeCompletedEventArgs. userState passes through
            ' untouched and is also the key that CancelAsync takes, so overlapping requests need
            ' distinct state objects to be cancelled one by one.
            Me.InvokeAsync("restituisciFasciaOraria", New Object() {piva, t}, Me.restituisciFasciaOrariaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for restituisciFasciaOraria; arg is typed Object because the
        ''' callback delegate that InvokeAsync accepts takes a single Object argument.
        ''' </summary>
        Private Sub OnrestituisciFasciaOrariaOperationCompleted(ByVal arg As Object)
            ' restituisciFasciaOrariaCompletedEvent is the hidden delegate field that Visual Basic
            ' generates for the restituisciFasciaOrariaCompleted event; with no subscriber, the
            ' outcome, including any error, is dropped unseen.
            If (Not (Me.restituisciFasciaOrariaCompletedEvent) Is Nothing) Then
                ' Results, Error, Cancelled and UserState are all read from this cast; an argument
                ' of any other type would raise InvalidCastException here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is forwarded, not only its first entry, together with
                ' the error and cancellation flag from the same completion.
                RaiseEvent restituisciFasciaOrariaCompleted(Me, New restituisciFasciaOrariaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first string is sent as the SOAPAction header, and parameters and response are
        ''' qualified with the given namespaces. Literal use means plain schema-based XML, and
        ''' Wrapped style puts piva and t inside one element named after the operation. These
        ''' settings have to agree with the server's contract, or the request is rejected.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/restituisciTrattamenti", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function restituisciTrattamenti(ByVal piva As String, ByVal t As String) As System.Data.DataSet
            ' Invoke finds this method's metadata by the string name, so the literal must stay
            ' equal to the method name; the call blocks until the reply arrives and throws on a
            ' SOAP fault or a transport error.
            Dim results() As Object = Me.Invoke("restituisciTrattamenti", New Object() {piva, t})
            ' The reply's return value is the first element of the array; a missing data set casts
            ' to Nothing, while a value of another type raises InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as the user state, so the completion event reports a UserState of
        ''' Nothing and several such calls cannot be matched to their replies by state.
        ''' </summary>
        Public Overloads Sub restituisciTrattamentiAsync(ByVal piva As String, ByVal t As String)
            Me.restituisciTrattamentiAsync(piva, t, Nothing)
        End Sub
        
        Public Overloads Sub restituisciTrattamentiAsync(ByVal piva As String, ByVal t As String, ByVal userState As Object)
            ' As with the other operations, the callback delegate is created once and shared by
            ' later restituisciTrattamentiAsync calls on this instance.
            If (Me.restituisciTrattamentiOperationCompleted Is Nothing) Then
                Me.restituisciTrattamentiOperationCompleted = AddressOf Me.OnrestituisciTrattamentiOperationCompleted
            End If
            ' Same two values, in the same order, as the blocking restituisciTrattamenti, so both
            ' paths produce an identical request body.
            Me.InvokeAsync("restituisciTrattamenti", New Object() {piva, t}, Me.restituisciTrattamentiOperationCompleted, userState)
        End Sub
        
        Private Sub OnrestituisciTrattamentiOperationCompleted(ByVal arg As Object)
            ' The test on the hidden event field skips the raise when no handler is attached, so
            ' an unobserved failure leaves no trace.
            If (Not (Me.restituisciTrattamentiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four parts of the completion are copied into
                ' restituisciTrattamentiCompletedEventArgs, so a handler reads result, error,
                ' cancellation and state from one object.
                RaiseEvent restituisciTrattamentiCompleted(Me, New restituisciTrattamentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding options as the neighbouring operations; only the action and the wrapper
        ''' element name differ, and that name is how the request is told apart from
        ''' restituisciTrattamenti.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/restituisciCategorieTrattamenti", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function restituisciCategorieTrattamenti(ByVal piva As String, ByVal t As String) As System.Data.DataSet
            ' For example, restituisciCategorieTrattamenti(p, tok) sends one wrapper element
            ' holding p and then tok, and waits; a server fault comes back here as an exception,
            ' not as a return value.
            Dim results() As Object = Me.Invoke("restituisciCategorieTrattamenti", New Object() {piva, t})
            ' Only the first result is read; the cast gives Nothing when the reply holds no data
            ' set.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Convenience overload: the user state is Nothing, otherwise identical to the
        ''' three-argument form.
        ''' </summary>
        Public Overloads Sub restituisciCategorieTrattamentiAsync(ByVal piva As String, ByVal t As String)
            Me.restituisciCategorieTrattamentiAsync(piva, t, Nothing)
        End Sub
        
        Public Overloads Sub restituisciCategorieTrattamentiAsync(ByVal piva As String, ByVal t As String, ByVal userState As Object)
            ' Lazy creation means the first asynchronous call builds the delegate and later ones
            ' skip that step.
            If (Me.restituisciCategorieTrattamentiOperationCompleted Is Nothing) Then
                Me.restituisciCategorieTrattamentiOperationCompleted = AddressOf Me.OnrestituisciCategorieTrattamentiOperationCompleted
            End If
            ' Completion returns through OnrestituisciCategorieTrattamentiOperationCompleted,
            ' which the base class posts to the synchronization context captured when InvokeAsync
            ' started, so in a UI application the event runs on the calling thread.
            Me.InvokeAsync("restituisciCategorieTrattamenti", New Object() {piva, t}, Me.restituisciCategorieTrattamentiOperationCompleted, userState)
        End Sub
        
        Private Sub OnrestituisciCategorieTrattamentiOperationCompleted(ByVal arg As Object)
            ' With no subscriber, nothing is raised and the reply or error of this asynchronous
            ' call is discarded.
            If (Not (Me.restituisciCategorieTrattamentiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args wrap the same Results array that the blocking method reads
                ' element zero from.
                RaiseEvent restituisciCategorieTrattamentiCompleted(Me, New restituisciCategorieTrattamentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/restituisciPrenotazioni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function restituisciPrenotazioni(ByVal piva As String, ByVal t As String) As System.Data.DataSet
            ' piva and t are placed in the array exactly as given, including Nothing values; the
            ' blocking call returns only after the reply is parsed.
            Dim results() As Object = Me.Invoke("restituisciPrenotazioni", New Object() {piva, t})
            ' Same return handling as the other query operations: element zero cast to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub restituisciPrenotazioniAsync(ByVal piva As String, ByVal t As String)
            Me.restituisciPrenotazioniAsync(piva, t, Nothing)
        End Sub
        
        Public Overloads Sub restituisciPrenotazioniAsync(ByVal piva As String, ByVal t As String, ByVal userState As Object)
            ' The field is checked for Nothing before assignment, so the AddressOf conversion
            ' happens once per proxy instance rather than once per request.
            If (Me.restituisciPrenotazioniOperationCompleted Is Nothing) Then
                Me.restituisciPrenotazioniOperationCompleted = AddressOf Me.OnrestituisciPrenotazioniOperationCompleted
            End If
            ' Request body matches restituisciPrenotazioni; the difference is only that the result
            ' arrives through restituisciPrenotazioniCompleted instead of a return value.
            Me.InvokeAsync("restituisciPrenotazioni", New Object() {piva, t}, Me.restituisciPrenotazioniOperationCompleted, userState)
        End Sub
        
        Private Sub OnrestituisciPrenotazioniOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the completion of this query is ignored.
            If (Not (Me.restituisciPrenotazioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised with Me as the sender, so one handler attached to several
                ' proxies can tell them apart.
                RaiseEvent restituisciPrenotazioniCompleted(Me, New restituisciPrenotazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation has three parameters, so the wrapped element carries three children in
        ''' the order piva, promo, t.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/restituisciListino", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function restituisciListino(ByVal piva As String, ByVal promo As Boolean, ByVal t As String) As System.Data.DataSet
            ' promo sits between piva and t because the array is matched to parameters by
            ' position: restituisciListino(p, True, tok) builds {p, True, tok}, and moving True to
            ' the end would mismatch the declared parameter types.
            Dim results() As Object = Me.Invoke("restituisciListino", New Object() {piva, promo, t})
            ' As elsewhere, element zero is the data set or Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' promo keeps its middle position when forwarded with a Nothing user state.
        ''' </summary>
        Public Overloads Sub restituisciListinoAsync(ByVal piva As String, ByVal promo As Boolean, ByVal t As String)
            Me.restituisciListinoAsync(piva, promo, t, Nothing)
        End Sub
        
        Public Overloads Sub restituisciListinoAsync(ByVal piva As String, ByVal promo As Boolean, ByVal t As String, ByVal userState As Object)
            If (Me.restituisciListinoOperationCompleted Is Nothing) Then
                Me.restituisciListinoOperationCompleted = AddressOf Me.OnrestituisciListinoOperationCompleted
            End If
            ' The asynchronous request carries the same three values in the same order as the
            ' blocking restituisciListino.
            Me.InvokeAsync("restituisciListino", New Object() {piva, promo, t}, Me.restituisciListinoOperationCompleted, userState)
        End Sub
        
        Private Sub OnrestituisciListinoOperationCompleted(ByVal arg As Object)
            ' Only fires the event when a handler is attached to restituisciListinoCompleted.
            If (Not (Me.restituisciListinoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results are passed whole to restituisciListinoCompletedEventArgs, along with
                ' error, cancellation and state.
                RaiseEvent restituisciListinoCompleted(Me, New restituisciListinoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Sub with no return value: the response carries no data, and success is signalled only
        ''' by the absence of a fault.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ScriviPrenotazioneOffline", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ScriviPrenotazioneOffline(ByVal telefono As String, ByVal trattamento As Integer, ByVal trattamentoText As String, ByVal fascia_oraria As String, ByVal piva As String, ByVal data As Date, ByVal t As String)
            ' Seven values in declaration order. trattamento goes as an integer and
            ' trattamentoText as separate text. data is written by the XML serializer as a
            ' date-time whose offset depends on the Date's Kind, so local and UTC values can reach
            ' the server differently.
            Me.Invoke("ScriviPrenotazioneOffline", New Object() {telefono, trattamento, trattamentoText, fascia_oraria, piva, data, t})
        End Sub
        
        Public Overloads Sub ScriviPrenotazioneOfflineAsync(ByVal telefono As String, ByVal trattamento As Integer, ByVal trattamentoText As String, ByVal fascia_oraria As String, ByVal piva As String, ByVal data As Date, ByVal t As String)
            ' Seven-argument form forwards to the eight-argument overload with Nothing as the user
            ' state.
            Me.ScriviPrenotazioneOfflineAsync(telefono, trattamento, trattamentoText, fascia_oraria, piva, data, t, Nothing)
        End Sub
        
        Public Overloads Sub ScriviPrenotazioneOfflineAsync(ByVal telefono As String, ByVal trattamento As Integer, ByVal trattamentoText As String, ByVal fascia_oraria As String, ByVal piva As String, ByVal data As Date, ByVal t As String, ByVal userState As Object)
            ' Lazy creation of the completion delegate, shared by later
            ' ScriviPrenotazioneOfflineAsync calls.
            If (Me.ScriviPrenotazioneOfflineOperationCompleted Is Nothing) Then
                Me.ScriviPrenotazioneOfflineOperationCompleted = AddressOf Me.OnScriviPrenotazioneOfflineOperationCompleted
            End If
            ' Same seven-value array as the blocking call; the order must stay in step with the
            ' parameter list of ScriviPrenotazioneOffline.
            Me.InvokeAsync("ScriviPrenotazioneOffline", New Object() {telefono, trattamento, trattamentoText, fascia_oraria, piva, data, t}, Me.ScriviPrenotazioneOfflineOperationCompleted, userState)
        End Sub
        
        Private Sub OnScriviPrenotazioneOfflineOperationCompleted(ByVal arg As Object)
            If (Not (Me.ScriviPrenotazioneOfflineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Operations with no return value use the plain AsyncCompletedEventArgs, so
                ' invokeArgs.Results is not forwarded and handlers see only Error, Cancelled and
                ' UserState.
                RaiseEvent ScriviPrenotazioneOfflineCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ScriviTrattamento", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ScriviTrattamento(ByVal nome As String, ByVal prezzo As Decimal, ByVal piva As String, ByVal durata As Integer, ByVal idLocal As Integer, ByVal t As String)
            ' prezzo is a Decimal, so the amount is serialized without binary floating-point
            ' rounding; durata and idLocal go as integers in positions four and five.
            Me.Invoke("ScriviTrattamento", New Object() {nome, prezzo, piva, durata, idLocal, t})
        End Sub
        
        Public Overloads Sub ScriviTrattamentoAsync(ByVal nome As String, ByVal prezzo As Decimal, ByVal piva As String, ByVal durata As Integer, ByVal idLocal As Integer, ByVal t As String)
            ' Forwards with Nothing as the user state.
            Me.ScriviTrattamentoAsync(nome, prezzo, piva, durata, idLocal, t, Nothing)
        End Sub
        
        Public Overloads Sub ScriviTrattamentoAsync(ByVal nome As String, ByVal prezzo As Decimal, ByVal piva As String, ByVal durata As Integer, ByVal idLocal As Integer, ByVal t As String, ByVal userState As Object)
            ' Delegate field filled once, then reused by later ScriviTrattamentoAsync calls.
            If (Me.ScriviTrattamentoOperationCompleted Is Nothing) Then
                Me.ScriviTrattamentoOperationCompleted = AddressOf Me.OnScriviTrattamentoOperationCompleted
            End If
            ' The six values keep the blocking method's order, so both paths send the same
            ' request.
            Me.InvokeAsync("ScriviTrattamento", New Object() {nome, prezzo, piva, durata, idLocal, t}, Me.ScriviTrattamentoOperationCompleted, userState)
        End Sub
        
        Private Sub OnScriviTrattamentoOperationCompleted(ByVal arg As Object)
            If (Not (Me.ScriviTrattamentoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result to deliver, so the event carries only whether the write failed or was
                ' cancelled.
                RaiseEvent ScriviTrattamentoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/deleteTrattamentiPerSync", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteTrattamentiPerSync(ByVal piva As String, ByVal t As String)
            ' Only piva and t are sent and no reply data is read, so a caller learns of failure
            ' only through the exception Invoke throws.
            Me.Invoke("deleteTrattamentiPerSync", New Object() {piva, t})
        End Sub
        
        Public Overloads Sub deleteTrattamentiPerSyncAsync(ByVal piva As String, ByVal t As String)
            ' Forwards to the three-argument overload with Nothing as the user state.
            Me.deleteTrattamentiPerSyncAsync(piva, t, Nothing)
        End Sub
        
        Public Overloads Sub deleteTrattamentiPerSyncAsync(ByVal piva As String, ByVal t As String, ByVal userState As Object)
            If (Me.deleteTrattamentiPerSyncOperationCompleted Is Nothing) Then
                Me.deleteTrattamentiPerSyncOperationCompleted = AddressOf Me.OndeleteTrattamentiPerSyncOperationCompleted
            End If
            ' Asynchronous form of the same two-value request; errors arrive in the completion
            ' event's Error property instead of being thrown.
            Me.InvokeAsync("deleteTrattamentiPerSync", New Object() {piva, t}, Me.deleteTrattamentiPerSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteTrattamentiPerSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteTrattamentiPerSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation, so the plain AsyncCompletedEventArgs is raised.
                RaiseEvent deleteTrattamentiPerSyncCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/deleteCategoriePerSync", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteCategoriePerSync(ByVal piva As String, ByVal t As String)
            ' Same two-value shape as deleteTrattamentiPerSync; only the operation name in the
            ' string selects the different remote call.
            Me.Invoke("deleteCategoriePerSync", New Object() {piva, t})
        End Sub
        
        Public Overloads Sub deleteCategoriePerSyncAsync(ByVal piva As String, ByVal t As String)
            Me.deleteCategoriePerSyncAsync(piva, t, Nothing)
        End Sub
        
        Public Overloads Sub deleteCategoriePerSyncAsync(ByVal piva As String, ByVal t As String, ByVal userState As Object)
            If (Me.deleteCategoriePerSyncOperationCompleted Is Nothing) Then
                Me.deleteCategoriePerSyncOperationCompleted = AddressOf Me.OndeleteCategoriePerSyncOperationCompleted
            End If
            ' The operation-name string here must match the one in the blocking
            ' deleteCategoriePerSync, or the two paths would call different operations.
            Me.InvokeAsync("deleteCategoriePerSync", New Object() {piva, t}, Me.deleteCategoriePerSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteCategoriePerSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteCategoriePerSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteCategoriePerSyncCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/deleteListinoPerSync", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteListinoPerSync(ByVal piva As String, ByVal t As String)
            ' Blocking delete request with piva and t; no return value is read.
            Me.Invoke("deleteListinoPerSync", New Object() {piva, t})
        End Sub
        
        Public Overloads Sub deleteListinoPerSyncAsync(ByVal piva As String, ByVal t As String)
            Me.deleteListinoPerSyncAsync(piva, t, Nothing)
        End Sub
        
        Public Overloads Sub deleteListinoPerSyncAsync(ByVal piva As String, ByVal t As String, ByVal userState As Object)
            If (Me.deleteListinoPerSyncOperationCompleted Is Nothing) Then
                Me.deleteListinoPerSyncOperationCompleted = AddressOf Me.OndeleteListinoPerSyncOperationCompleted
            End If
            ' InvokeAsync with the deleteListinoPerSync name and the shared completion delegate.
            Me.InvokeAsync("deleteListinoPerSync", New Object() {piva, t}, Me.deleteListinoPerSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteListinoPerSyncOperationCompleted(ByVal arg As Object)
            If (Not (Me.deleteListinoPerSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteListinoPerSyncCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/deleteFasciaOrariaPerSync", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub deleteFasciaOrariaPerSync(ByVal piva As String, ByVal t As String)
            ' Sends piva and t under the deleteFasciaOrariaPerSync name; a fault is thrown to the
            ' caller.
            Me.Invoke("deleteFasciaOrariaPerSync", New Object() {piva, t})
        End Sub
        
        Public Overloads Sub deleteFasciaOrariaPerSyncAsync(ByVal piva As String, ByVal t As String)
            Me.deleteFasciaOrariaPerSyncAsync(piva, t, Nothing)
        End Sub
        
        Public Overloads Sub deleteFasciaOrariaPerSyncAsync(ByVal piva As String, ByVal t As String, ByVal userState As Object)
            If (Me.deleteFasciaOrariaPerSyncOperationCompleted Is Nothing) Then
                Me.deleteFasciaOrariaPerSyncOperationCompleted = AddressOf Me.OndeleteFasciaOrariaPerSyncOperationCompleted
            End If
            ' The callback field ensures one delegate per instance for this operation.
            Me.InvokeAsync("deleteFasciaOrariaPerSync", New Object() {piva, t}, Me.deleteFasciaOrariaPerSyncOperationCompleted, userState)
        End Sub
        
        Private Sub OndeleteFasciaOrariaPerSyncOperationCompleted(ByVal arg As Object)
            ' Skips the raise when no handler is attached to deleteFasciaOrariaPerSyncCompleted.
            If (Not (Me.deleteFasciaOrariaPerSyncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent deleteFasciaOrariaPerSyncCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/setAppuntamentoGestito", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub setAppuntamentoGestito(ByVal id As String, ByVal value As Boolean, ByVal t As String)
            ' id is sent as a String and value as a Boolean, in that order, followed by t; this
            ' operation takes no piva.
            Me.Invoke("setAppuntamentoGestito", New Object() {id, value, t})
        End Sub
        
        Public Overloads Sub setAppuntamentoGestitoAsync(ByVal id As String, ByVal value As Boolean, ByVal t As String)
            ' Forwards id, value and t with Nothing as the user state.
            Me.setAppuntamentoGestitoAsync(id, value, t, Nothing)
        End Sub
        
        Public Overloads Sub setAppuntamentoGestitoAsync(ByVal id As String, ByVal value As Boolean, ByVal t As String, ByVal userState As Object)
            If (Me.setAppuntamentoGestitoOperationCompleted Is Nothing) Then
                Me.setAppuntamentoGestitoOperationCompleted = AddressOf Me.OnsetAppuntamentoGestitoOperationCompleted
            End If
            ' Same three values as the blocking call; the order id, value, t must be kept.
            Me.InvokeAsync("setAppuntamentoGestito", New Object() {id, value, t}, Me.setAppuntamentoGestitoOperationCompleted, userState)
        End Sub
        
        Private Sub OnsetAppuntamentoGestitoOperationCompleted(ByVal arg As Object)
            If (Not (Me.setAppuntamentoGestitoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation: only error, cancellation and state reach the handler.
                RaiseEvent setAppuntamentoGestitoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/scriviTrattamentoBulk", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub scriviTrattamentoBulk(ByVal sql As String, ByVal piva As String, ByVal t As String)
            ' sql is sent verbatim as the first element, ahead of piva and t; the proxy does not
            ' inspect or alter its content.
            Me.Invoke("scriviTrattamentoBulk", New Object() {sql, piva, t})
        End Sub
        
        Public Overloads Sub scriviTrattamentoBulkAsync(ByVal sql As String, ByVal piva As String, ByVal t As String)
            Me.scriviTrattamentoBulkAsync(sql, piva, t, Nothing)
        End Sub
        
        Public Overloads Sub scriviTrattamentoBulkAsync(ByVal sql As String, ByVal piva As String, ByVal t As String, ByVal userState As Object)
            If (Me.scriviTrattamentoBulkOperationCompleted Is Nothing) Then
                Me.scriviTrattamentoBulkOperationCompleted = AddressOf Me.OnscriviTrattamentoBulkOperationCompleted
            End If
            ' Asynchronous form sends the same sql, piva, t array.
            Me.InvokeAsync("scriviTrattamentoBulk", New Object() {sql, piva, t}, Me.scriviTrattamentoBulkOperationCompleted, userState)
        End Sub
        
        Private Sub OnscriviTrattamentoBulkOperationCompleted(ByVal arg As Object)
            If (Not (Me.scriviTrattamentoBulkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent scriviTrattamentoBulkCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ScriviAnagrafica", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ScriviAnagrafica(ByVal nome As String, ByVal email As String, ByVal moduli As String, ByVal t As String)
            ' Four strings in the order nome, email, moduli, t; this operation takes no piva
            ' either.
            Me.Invoke("ScriviAnagrafica", New Object() {nome, email, moduli, t})
        End Sub
        
        Public Overloads Sub ScriviAnagraficaAsync(ByVal nome As String, ByVal email As String, ByVal moduli As String, ByVal t As String)
            Me.ScriviAnagraficaAsync(nome, email, moduli, t, Nothing)
        End Sub
        
        Public Overloads Sub ScriviAnagraficaAsync(ByVal nome As String, ByVal email As String, ByVal moduli As String, ByVal t As String, ByVal userState As Object)
            If (Me.ScriviAnagraficaOperationCompleted Is Nothing) Then
                Me.ScriviAnagraficaOperationCompleted = AddressOf Me.OnScriviAnagraficaOperationCompleted
            End If
            ' Same four-string array as the blocking ScriviAnagrafica.
            Me.InvokeAsync("ScriviAnagrafica", New Object() {nome, email, moduli, t}, Me.ScriviAnagraficaOperationCompleted, userState)
        End Sub
        
        Private Sub OnScriviAnagraficaOperationCompleted(ByVal arg As Object)
            If (Not (Me.ScriviAnagraficaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ScriviAnagraficaCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/restituisciServizioBak", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function restituisciServizioBak(ByVal piva As String, ByVal t As String) As System.Data.DataSet
            ' Query with the same piva, t shape as the other restituisci operations.
            Dim results() As Object = Me.Invoke("restituisciServizioBak", New Object() {piva, t})
            ' Element zero cast to DataSet, or Nothing when the reply holds none.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub restituisciServizioBakAsync(ByVal piva As String, ByVal t As String)
            Me.restituisciServizioBakAsync(piva, t, Nothing)
        End Sub
        
        Public Overloads Sub restituisciServizioBakAsync(ByVal piva As String, ByVal t As String, ByVal userState As Object)
            If (Me.restituisciServizioBakOperationCompleted Is Nothing) Then
                Me.restituisciServizioBakOperationCompleted = AddressOf Me.OnrestituisciServizioBakOperationCompleted
            End If
            ' Asynchronous request for restituisciServizioBak; its result is delivered through the
            ' typed event args, not returned.
            Me.InvokeAsync("restituisciServizioBak", New Object() {piva, t}, Me.restituisciServizioBakOperationCompleted, userState)
        End Sub
        
        Private Sub OnrestituisciServizioBakOperationCompleted(ByVal arg As Object)
            If (Not (Me.restituisciServizioBakCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results go into restituisciServizioBakCompletedEventArgs together with error,
                ' cancellation and state.
                RaiseEvent restituisciServizioBakCompleted(Me, New restituisciServizioBakCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation declares no parameters, so the wrapped request element is empty.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/restituisciLogInviiMarketing", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function restituisciLogInviiMarketing() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length array, since Visual Basic array bounds give the
            ' upper index, which matches the operation's empty parameter list.
            Dim results() As Object = Me.Invoke("restituisciLogInviiMarketing", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub restituisciLogInviiMarketingAsync()
            ' Single-argument overload: Nothing becomes the user state.
            Me.restituisciLogInviiMarketingAsync(Nothing)
        End Sub
        
        Public Overloads Sub restituisciLogInviiMarketingAsync(ByVal userState As Object)
            If (Me.restituisciLogInviiMarketingOperationCompleted Is Nothing) Then
                Me.restituisciLogInviiMarketingOperationCompleted = AddressOf Me.OnrestituisciLogInviiMarketingOperationCompleted
            End If
            ' Sends the same empty argument array as the blocking call.
            Me.InvokeAsync("restituisciLogInviiMarketing", New Object(-1) {}, Me.restituisciLogInviiMarketingOperationCompleted, userState)
        End Sub
        
        Private Sub OnrestituisciLogInviiMarketingOperationCompleted(ByVal arg As Object)
            If (Not (Me.restituisciLogInviiMarketingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The reply's Results array is forwarded to
                ' restituisciLogInviiMarketingCompletedEventArgs.
                RaiseEvent restituisciLogInviiMarketingCompleted(Me, New restituisciLogInviiMarketingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/restituisciRubricaMarketing", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function restituisciRubricaMarketing() As System.Data.DataSet
            ' Blocking query with no arguments; like the others, it throws on a fault.
            Dim results() As Object = Me.Invoke("restituisciRubricaMarketing", New Object(-1) {})
            ' First reply element cast to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub restituisciRubricaMarketingAsync()
            Me.restituisciRubricaMarketingAsync(Nothing)
        End Sub
        
        Public Overloads Sub restituisciRubricaMarketingAsync(ByVal userState As Object)
            If (Me.restituisciRubricaMarketingOperationCompleted Is Nothing) Then
                Me.restituisciRubricaMarketingOperationCompleted = AddressOf Me.OnrestituisciRubricaMarketingOperationCompleted
            End If
            ' Empty argument array again, since the operation takes no parameters.
            Me.InvokeAsync("restituisciRubricaMarketing", New Object(-1) {}, Me.restituisciRubricaMarketingOperationCompleted, userState)
        End Sub
        
        Private Sub OnrestituisciRubricaMarketingOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to restituisciRubricaMarketingCompleted, the completion is
            ' ignored.
            If (Not (Me.restituisciRubricaMarketingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps results, error, cancellation and state for the handler.
                RaiseEvent restituisciRubricaMarketingCompleted(Me, New restituisciRubricaMarketingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
    End Class
    
End Namespace
