' Lets callers reach a set of remote SOAP operations as ordinary methods on a Service instance,
' which inherits the request machinery of SoapHttpClientProtocol. Each operation comes in three
' shapes: a blocking method that hands its arguments to Invoke and, for queries, casts the first
' result to a DataSet; a pair of Async overloads that route through InvokeAsync; and a private
' completion handler that turns the raw InvokeCompletedEventArgs into the operation's Completed
' event. The per-operation state is a callback field, filled on the first asynchronous call and
' reused afterwards, plus the event that the handler raises. The name string passed to Invoke or
' InvokeAsync must match the attributed blocking method, and the object array must list arguments
' in that method's parameter order, because the base class serializes the request from that
' method's signature.
Imports System.Web.Services
Imports System.ComponentModel
Imports System.Web.Services.Protocols

Namespace CalvoDor
Partial Public Class Service
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' The first argument is the SOAP action sent in the SOAPAction header. Literal with Wrapped
    ''' means the arguments travel as child elements of one element named after the operation, in
    ''' the request namespace, with no SOAP encoding.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/ScriviLogMailMarketing", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Sub ScriviLogMailMarketing(mail As String, data As String)
        ' Blocks until the reply arrives. Nothing here catches errors, so a server fault reaches
        ' the caller as a SoapException and a transport failure as a WebException. Because this is
        ' a Sub, the results array Invoke returns is discarded.
        Me.Invoke("ScriviLogMailMarketing", New Object() {mail, data})
    End Sub

    ''' <summary>
    ''' Passes Nothing as the user state, so the Completed event's UserState is Nothing and cannot
    ''' tell apart several pending calls of this operation.
    ''' </summary>
    Public Overloads Sub ScriviLogMailMarketingAsync(mail As String, data As String)
        Me.ScriviLogMailMarketingAsync(mail, data, Nothing)
    End Sub

    ''' <summary>
    ''' userState travels unchanged to the completion handler. It is also the token that the
    ''' inherited CancelAsync takes to cancel this particular pending call.
    ''' </summary>
    Public Overloads Sub ScriviLogMailMarketingAsync(mail As String, data As String, userState As Object)
        ' The callback delegate is created only on the first asynchronous call on this instance;
        ' every later call reuses the delegate stored in the field.
        If (Me.ScriviLogMailMarketingOperationCompleted Is Nothing) Then
            ' AddressOf Me binds the callback to this instance, so completion always comes back to
            ' the handler below on the same Service object that started the call.
            Me.ScriviLogMailMarketingOperationCompleted = AddressOf Me.OnScriviLogMailMarketingOperationCompleted
        End If
        ' Returns at once while the request runs in the background. The callback is posted through
        ' the synchronization context that was current when this method was called, so in a UI
        ' application the handler and the Completed event run on the UI thread.
        Me.InvokeAsync("ScriviLogMailMarketing", New Object() {mail, data}, Me.ScriviLogMailMarketingOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' arg is typed Object because it arrives through a SendOrPostCallback; InvokeAsync fills it
    ''' with the InvokeCompletedEventArgs it built for this call.
    ''' </summary>
    Private Sub OnScriviLogMailMarketingOperationCompleted(arg As Object)
        ' ScriviLogMailMarketingCompletedEvent is the backing field that Visual Basic creates for
        ' the ScriviLogMailMarketingCompleted event. It is Nothing while nobody has subscribed,
        ' and then the handler returns without building arguments, so the outcome, including any
        ' error, reaches no one.
        If (Not (Me.ScriviLogMailMarketingCompletedEvent) Is Nothing) Then
            ' CType raises InvalidCastException if arg is of any other type.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A Sub operation has no return value, so only Error, Cancelled and UserState are
            ' forwarded and invokeArgs.Results is not used. Subscribers must test Error before
            ' treating the write as done.
            RaiseEvent ScriviLogMailMarketingCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Same binding as the log operation, with its own action URI; mail and note become two child
    ''' elements of the wrapper element, in that order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/ScriviRubricaMailMarketing", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Sub ScriviRubricaMailMarketing(mail As String, note As String)
        ' A two-element array whose order matches the signature: mail first, note second. Both are
        ' Strings, so swapping them would still compile but would send each value under the
        ' other's element name.
        Me.Invoke("ScriviRubricaMailMarketing", New Object() {mail, note})
    End Sub

    ''' <summary>
    ''' Shortcut overload that supplies Nothing as userState.
    ''' </summary>
    Public Overloads Sub ScriviRubricaMailMarketingAsync(mail As String, note As String)
        Me.ScriviRubricaMailMarketingAsync(mail, note, Nothing)
    End Sub

    ''' <summary>
    ''' A second call with the same userState, made while the first is pending, cannot be cancelled
    ''' separately, because CancelAsync finds calls by that token.
    ''' </summary>
    Public Overloads Sub ScriviRubricaMailMarketingAsync(mail As String, note As String, userState As Object)
        If (Me.ScriviRubricaMailMarketingOperationCompleted Is Nothing) Then
            Me.ScriviRubricaMailMarketingOperationCompleted = AddressOf Me.OnScriviRubricaMailMarketingOperationCompleted
        End If
        ' Uses the same name string and argument order as the blocking call, because the
        ' asynchronous path serializes against the signature of ScriviRubricaMailMarketing as
        ' well.
        Me.InvokeAsync("ScriviRubricaMailMarketing", New Object() {mail, note}, Me.ScriviRubricaMailMarketingOperationCompleted, userState)
    End Sub

    Private Sub OnScriviRubricaMailMarketingOperationCompleted(arg As Object)
        ' Does nothing if no handler is attached, and RaiseEvent would skip in that case anyway;
        ' the check saves building the event arguments.
        If (Not (Me.ScriviRubricaMailMarketingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ScriviRubricaMailMarketingCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The action URI and the method name share the spelling restituisciValutazoini. Invoke looks
    ''' up this method by the exact string it is given, so renaming one without the other breaks the
    ''' lookup.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/restituisciValutazoini", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function restituisciValutazoini(piva As String, t As String) As System.Data.DataSet
        ' Invoke returns an object array whose element 0 holds the operation's return value; with
        ' no ByRef parameters, that is the array's only element.
        Dim results() As Object = Me.Invoke("restituisciValutazoini", New Object() {piva, t})
        ' If element 0 is Nothing, CType returns Nothing, so callers should test the result before
        ' reading its Tables. Any value that is not a DataSet raises InvalidCastException here.
        Return CType(results(0), System.Data.DataSet)
    End Function

    Public Overloads Sub restituisciValutazoiniAsync(piva As String, t As String)
        Me.restituisciValutazoiniAsync(piva, t, Nothing)
    End Sub

    ''' <summary>
    ''' piva and t are packed in the same order as in the blocking overload, because both paths
    ''' serialize against that method's parameter list.
    ''' </summary>
    Public Overloads Sub restituisciValutazoiniAsync(piva As String, t As String, userState As Object)
        If (Me.restituisciValutazoiniOperationCompleted Is Nothing) Then
            Me.restituisciValutazoiniOperationCompleted = AddressOf Me.OnrestituisciValutazoiniOperationCompleted
        End If
        Me.InvokeAsync("restituisciValutazoini", New Object() {piva, t}, Me.restituisciValutazoiniOperationCompleted, userState)
    End Sub

    Private Sub OnrestituisciValutazoiniOperationCompleted(arg As Object)
        ' Tests the backing field of restituisciValutazoiniCompleted, so a call with no subscriber
        ' ends here and its DataSet is never read.
        If (Not (Me.restituisciValutazoiniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Unlike the Sub operations, this hands the whole invokeArgs.Results array to
            ' restituisciValutazoiniCompletedEventArgs, together with the error, cancellation flag
            ' and user state. It is the same array whose element 0 the blocking call casts.
            RaiseEvent restituisciValutazoiniCompleted(Me, New restituisciValutazoiniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' ScriviValutazione takes seven String parameters. Each becomes a child element of the wrapper
    ''' element, in declaration order from cl to t.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/ScriviValutazione", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Sub ScriviValutazione(cl As String, tr As String, val As String, piva As String, blog As String, idOp As String, t As String)
        ' Because every parameter is a String, swapping two entries still compiles but puts the
        ' values under the wrong element names. Keep the order cl, tr, val, piva, blog, idOp, t.
        Me.Invoke("ScriviValutazione", New Object() {cl, tr, val, piva, blog, idOp, t})
    End Sub

    Public Overloads Sub ScriviValutazioneAsync(cl As String, tr As String, val As String, piva As String, blog As String, idOp As String, t As String)
        Me.ScriviValutazioneAsync(cl, tr, val, piva, blog, idOp, t, Nothing)
    End Sub

    ''' <summary>
    ''' The userState overload adds one trailing Object to the seven strings. The array built below
    ''' still holds only the seven strings, since userState is handed to InvokeAsync separately and
    ''' is never sent.
    ''' </summary>
    Public Overloads Sub ScriviValutazioneAsync(cl As String, tr As String, val As String, piva As String, blog As String, idOp As String, t As String, userState As Object)
        If (Me.ScriviValutazioneOperationCompleted Is Nothing) Then
            Me.ScriviValutazioneOperationCompleted = AddressOf Me.OnScriviValutazioneOperationCompleted
        End If
        ' Sends the same seven values in the same order as the blocking call.
        Me.InvokeAsync("ScriviValutazione", New Object() {cl, tr, val, piva, blog, idOp, t}, Me.ScriviValutazioneOperationCompleted, userState)
    End Sub

    Private Sub OnScriviValutazioneOperationCompleted(arg As Object)
        If (Not (Me.ScriviValutazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards only the completion status, as for every Sub in this class; a successful
            ' delete or write shows up as an event whose Error is Nothing and Cancelled is False.
            RaiseEvent ScriviValutazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Takes the same two parameters as restituisciValutazoini, piva and t, but returns nothing.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/deleteValutazioni", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Sub deleteValutazioni(piva As String, t As String)
        ' With no return value, finishing without an exception is the only success signal the
        ' caller gets.
        Me.Invoke("deleteValutazioni", New Object() {piva, t})
    End Sub

    Public Overloads Sub deleteValutazioniAsync(piva As String, t As String)
        Me.deleteValutazioniAsync(piva, t, Nothing)
    End Sub

    ''' <summary>
    ''' As with the other Async overloads, the delegate field is checked first so that the handler
    ''' is bound only once per instance.
    ''' </summary>
    Public Overloads Sub deleteValutazioniAsync(piva As String, t As String, userState As Object)
        If (Me.deleteValutazioniOperationCompleted Is Nothing) Then
            Me.deleteValutazioniOperationCompleted = AddressOf Me.OndeleteValutazioniOperationCompleted
        End If
        Me.InvokeAsync("deleteValutazioni", New Object() {piva, t}, Me.deleteValutazioniOperationCompleted, userState)
    End Sub

    Private Sub OndeleteValutazioniOperationCompleted(arg As Object)
        If (Not (Me.deleteValutazioniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent deleteValutazioniCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Three string parameters, id, val and t, sent in that order inside the wrapper element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/scriviValutazioneCliente", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Sub scriviValutazioneCliente(id As String, val As String, t As String)
        ' Blocks until the reply arrives, and any fault propagates to the caller.
        Me.Invoke("scriviValutazioneCliente", New Object() {id, val, t})
    End Sub

    Public Overloads Sub scriviValutazioneClienteAsync(id As String, val As String, t As String)
        Me.scriviValutazioneClienteAsync(id, val, t, Nothing)
    End Sub

    Public Overloads Sub scriviValutazioneClienteAsync(id As String, val As String, t As String, userState As Object)
        If (Me.scriviValutazioneClienteOperationCompleted Is Nothing) Then
            Me.scriviValutazioneClienteOperationCompleted = AddressOf Me.OnscriviValutazioneClienteOperationCompleted
        End If
        ' id, val and t are packed in the same order as in the blocking call above.
        Me.InvokeAsync("scriviValutazioneCliente", New Object() {id, val, t}, Me.scriviValutazioneClienteOperationCompleted, userState)
    End Sub

    Private Sub OnscriviValutazioneClienteOperationCompleted(arg As Object)
        If (Not (Me.scriviValutazioneClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent scriviValutazioneClienteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' A query that takes the single parameter t and returns a DataSet.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/restituisciIdentityValutazoini", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function restituisciIdentityValutazoini(t As String) As System.Data.DataSet
        ' Even one argument must be wrapped in an array; New Object() {t} is a one-element array
        ' whose only entry is serialized as the single child element.
        Dim results() As Object = Me.Invoke("restituisciIdentityValutazoini", New Object() {t})
        ' Casts element 0 to a DataSet; Nothing passes through as Nothing.
        Return CType(results(0), System.Data.DataSet)
    End Function

    Public Overloads Sub restituisciIdentityValutazoiniAsync(t As String)
        Me.restituisciIdentityValutazoiniAsync(t, Nothing)
    End Sub

    Public Overloads Sub restituisciIdentityValutazoiniAsync(t As String, userState As Object)
        If (Me.restituisciIdentityValutazoiniOperationCompleted Is Nothing) Then
            Me.restituisciIdentityValutazoiniOperationCompleted = AddressOf Me.OnrestituisciIdentityValutazoiniOperationCompleted
        End If
        Me.InvokeAsync("restituisciIdentityValutazoini", New Object() {t}, Me.restituisciIdentityValutazoiniOperationCompleted, userState)
    End Sub

    Private Sub OnrestituisciIdentityValutazoiniOperationCompleted(arg As Object)
        If (Not (Me.restituisciIdentityValutazoiniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the raw Results array to restituisciIdentityValutazoiniCompletedEventArgs so
            ' that the returned DataSet travels with the event.
            RaiseEvent restituisciIdentityValutazoiniCompleted(Me, New restituisciIdentityValutazoiniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' An operation with no parameters; its wrapper element is sent with no children.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/restituisciStatoLavoriAperti", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function restituisciStatoLavoriAperti() As System.Data.DataSet
        ' New Object(-1) {} declares an array whose upper bound is -1, which means zero length.
        ' For example, its Length is 0, so Invoke serializes no arguments.
        Dim results() As Object = Me.Invoke("restituisciStatoLavoriAperti", New Object(-1) {})
        Return CType(results(0), System.Data.DataSet)
    End Function

    Public Overloads Sub restituisciStatoLavoriApertiAsync()
        Me.restituisciStatoLavoriApertiAsync(Nothing)
    End Sub

    Public Overloads Sub restituisciStatoLavoriApertiAsync(userState As Object)
        If (Me.restituisciStatoLavoriApertiOperationCompleted Is Nothing) Then
            Me.restituisciStatoLavoriApertiOperationCompleted = AddressOf Me.OnrestituisciStatoLavoriApertiOperationCompleted
        End If
        ' The asynchronous path uses the same empty array, since an operation with no parameters
        ' still needs an array, not Nothing.
        Me.InvokeAsync("restituisciStatoLavoriAperti", New Object(-1) {}, Me.restituisciStatoLavoriApertiOperationCompleted, userState)
    End Sub

    Private Sub OnrestituisciStatoLavoriApertiOperationCompleted(arg As Object)
        If (Not (Me.restituisciStatoLavoriApertiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards Results, because this operation returns a DataSet rather than only a
            ' status.
            RaiseEvent restituisciStatoLavoriApertiCompleted(Me, New restituisciStatoLavoriApertiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Two string parameters, id and val, sent under those element names.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/setScrittoStatoLavori", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Sub setScrittoStatoLavori(id As String, val As String)
        Me.Invoke("setScrittoStatoLavori", New Object() {id, val})
    End Sub

    Public Overloads Sub setScrittoStatoLavoriAsync(id As String, val As String)
        Me.setScrittoStatoLavoriAsync(id, val, Nothing)
    End Sub

    Public Overloads Sub setScrittoStatoLavoriAsync(id As String, val As String, userState As Object)
        If (Me.setScrittoStatoLavoriOperationCompleted Is Nothing) Then
            Me.setScrittoStatoLavoriOperationCompleted = AddressOf Me.OnsetScrittoStatoLavoriOperationCompleted
        End If
        ' id and val keep the order of the blocking signature.
        Me.InvokeAsync("setScrittoStatoLavori", New Object() {id, val}, Me.setScrittoStatoLavoriOperationCompleted, userState)
    End Sub

    Private Sub OnsetScrittoStatoLavoriOperationCompleted(arg As Object)
        If (Not (Me.setScrittoStatoLavoriCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent setScrittoStatoLavoriCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' ScriviCodaStatoLavori takes thirteen String parameters, the most of any operation here. Each
    ''' is serialized as its own element, from data first to protocolli last.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/ScriviCodaStatoLavori", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Sub ScriviCodaStatoLavori(data As String, area As String, ncommessa As String, pm As String, npm As String, cliente As String, lavoro As String, utentefinale As String, note As String, dataCons As String, es As String, nes As String, protocolli As String)
        ' Thirteen same-typed values make misplacement easy; an entry out of order still compiles
        ' but sends that value under another parameter's element name.
        Me.Invoke("ScriviCodaStatoLavori", New Object() {data, area, ncommessa, pm, npm, cliente, lavoro, utentefinale, note, dataCons, es, nes, protocolli})
    End Sub

    Public Overloads Sub ScriviCodaStatoLavoriAsync(data As String, area As String, ncommessa As String, pm As String, npm As String, cliente As String, lavoro As String, utentefinale As String, note As String, dataCons As String, es As String, nes As String, protocolli As String)
        Me.ScriviCodaStatoLavoriAsync(data, area, ncommessa, pm, npm, cliente, lavoro, utentefinale, note, dataCons, es, nes, protocolli, Nothing)
    End Sub

    ''' <summary>
    ''' The userState overload appends one Object after protocolli. That fourteenth value is not
    ''' sent in the request; it only identifies the call.
    ''' </summary>
    Public Overloads Sub ScriviCodaStatoLavoriAsync(data As String, area As String, ncommessa As String, pm As String, npm As String, cliente As String, lavoro As String, utentefinale As String, note As String, dataCons As String, es As String, nes As String, protocolli As String, userState As Object)
        If (Me.ScriviCodaStatoLavoriOperationCompleted Is Nothing) Then
            Me.ScriviCodaStatoLavoriOperationCompleted = AddressOf Me.OnScriviCodaStatoLavoriOperationCompleted
        End If
        ' Must mirror the blocking call's array exactly, entry for entry, or the asynchronous
        ' request differs from the synchronous one.
        Me.InvokeAsync("ScriviCodaStatoLavori", New Object() {data, area, ncommessa, pm, npm, cliente, lavoro, utentefinale, note, dataCons, es, nes, protocolli}, Me.ScriviCodaStatoLavoriOperationCompleted, userState)
    End Sub

    Private Sub OnScriviCodaStatoLavoriOperationCompleted(arg As Object)
        If (Not (Me.ScriviCodaStatoLavoriCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ScriviCodaStatoLavoriCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Takes the single string idAz and returns the server's reply as a DataSet.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/RestituisciCorsistiAzienda", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function RestituisciCorsistiAzienda(idAz As String) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("RestituisciCorsistiAzienda", New Object() {idAz})
        ' An element 0 of Nothing comes back as Nothing; a non-DataSet value raises
        ' InvalidCastException.
        Return CType(results(0), System.Data.DataSet)
    End Function

    Public Overloads Sub RestituisciCorsistiAziendaAsync(idAz As String)
        Me.RestituisciCorsistiAziendaAsync(idAz, Nothing)
    End Sub

    Public Overloads Sub RestituisciCorsistiAziendaAsync(idAz As String, userState As Object)
        If (Me.RestituisciCorsistiAziendaOperationCompleted Is Nothing) Then
            Me.RestituisciCorsistiAziendaOperationCompleted = AddressOf Me.OnRestituisciCorsistiAziendaOperationCompleted
        End If
        Me.InvokeAsync("RestituisciCorsistiAzienda", New Object() {idAz}, Me.RestituisciCorsistiAziendaOperationCompleted, userState)
    End Sub

    Private Sub OnRestituisciCorsistiAziendaOperationCompleted(arg As Object)
        If (Not (Me.RestituisciCorsistiAziendaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Results array goes to RestituisciCorsistiAziendaCompletedEventArgs along with
            ' the error and state.
            RaiseEvent RestituisciCorsistiAziendaCompleted(Me, New RestituisciCorsistiAziendaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' No parameters; the wrapper element is sent with no children.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/RestituisciTipologiaCorsi", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function RestituisciTipologiaCorsi() As System.Data.DataSet
        ' The zero-length array New Object(-1) {} again stands for an empty argument list.
        Dim results() As Object = Me.Invoke("RestituisciTipologiaCorsi", New Object(-1) {})
        Return CType(results(0), System.Data.DataSet)
    End Function

    Public Overloads Sub RestituisciTipologiaCorsiAsync()
        Me.RestituisciTipologiaCorsiAsync(Nothing)
    End Sub

    Public Overloads Sub RestituisciTipologiaCorsiAsync(userState As Object)
        If (Me.RestituisciTipologiaCorsiOperationCompleted Is Nothing) Then
            Me.RestituisciTipologiaCorsiOperationCompleted = AddressOf Me.OnRestituisciTipologiaCorsiOperationCompleted
        End If
        ' The asynchronous path sends the same empty list.
        Me.InvokeAsync("RestituisciTipologiaCorsi", New Object(-1) {}, Me.RestituisciTipologiaCorsiOperationCompleted, userState)
    End Sub

    Private Sub OnRestituisciTipologiaCorsiOperationCompleted(arg As Object)
        If (Not (Me.RestituisciTipologiaCorsiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent RestituisciTipologiaCorsiCompleted(Me, New RestituisciTipologiaCorsiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' RestituisciRegistroCorsiAzienda and RestituisciRegistroCorsiAziendaDepurato take the same
    ''' single idAz but have distinct action URIs, so the server tells them apart by the operation
    ''' called, not by any argument.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/RestituisciRegistroCorsiAzienda", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function RestituisciRegistroCorsiAzienda(idAz As String) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("RestituisciRegistroCorsiAzienda", New Object() {idAz})
        ' Element 0 is cast to a DataSet; Nothing stays Nothing.
        Return CType(results(0), System.Data.DataSet)
    End Function

    Public Overloads Sub RestituisciRegistroCorsiAziendaAsync(idAz As String)
        Me.RestituisciRegistroCorsiAziendaAsync(idAz, Nothing)
    End Sub

    Public Overloads Sub RestituisciRegistroCorsiAziendaAsync(idAz As String, userState As Object)
        If (Me.RestituisciRegistroCorsiAziendaOperationCompleted Is Nothing) Then
            Me.RestituisciRegistroCorsiAziendaOperationCompleted = AddressOf Me.OnRestituisciRegistroCorsiAziendaOperationCompleted
        End If
        Me.InvokeAsync("RestituisciRegistroCorsiAzienda", New Object() {idAz}, Me.RestituisciRegistroCorsiAziendaOperationCompleted, userState)
    End Sub

    Private Sub OnRestituisciRegistroCorsiAziendaOperationCompleted(arg As Object)
        If (Not (Me.RestituisciRegistroCorsiAziendaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent RestituisciRegistroCorsiAziendaCompleted(Me, New RestituisciRegistroCorsiAziendaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The Depurato operation, selected only through its action URI and wrapper element name; its
    ''' argument shape is identical to the operation above.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/RestituisciRegistroCorsiAziendaDepurato", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function RestituisciRegistroCorsiAziendaDepurato(idAz As String) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("RestituisciRegistroCorsiAziendaDepurato", New Object() {idAz})
        ' Same cast rule as the other queries: Nothing passes through, and any other type raises
        ' InvalidCastException.
        Return CType(results(0), System.Data.DataSet)
    End Function

    Public Overloads Sub RestituisciRegistroCorsiAziendaDepuratoAsync(idAz As String)
        Me.RestituisciRegistroCorsiAziendaDepuratoAsync(idAz, Nothing)
    End Sub

    Public Overloads Sub RestituisciRegistroCorsiAziendaDepuratoAsync(idAz As String, userState As Object)
        If (Me.RestituisciRegistroCorsiAziendaDepuratoOperationCompleted Is Nothing) Then
            Me.RestituisciRegistroCorsiAziendaDepuratoOperationCompleted = AddressOf Me.OnRestituisciRegistroCorsiAziendaDepuratoOperationCompleted
        End If
        Me.InvokeAsync("RestituisciRegistroCorsiAziendaDepurato", New Object() {idAz}, Me.RestituisciRegistroCorsiAziendaDepuratoOperationCompleted, userState)
    End Sub

    Private Sub OnRestituisciRegistroCorsiAziendaDepuratoOperationCompleted(arg As Object)
        If (Not (Me.RestituisciRegistroCorsiAziendaDepuratoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent RestituisciRegistroCorsiAziendaDepuratoCompleted(Me, New RestituisciRegistroCorsiAziendaDepuratoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' No parameters, and the result is cast to a DataSet.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/RestituisciAziendeGestT", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function RestituisciAziendeGestT() As System.Data.DataSet
        ' Zero-length argument array, as for the other parameterless queries.
        Dim results() As Object = Me.Invoke("RestituisciAziendeGestT", New Object(-1) {})
        Return CType(results(0), System.Data.DataSet)
    End Function

    Public Overloads Sub RestituisciAziendeGestTAsync()
        Me.RestituisciAziendeGestTAsync(Nothing)
    End Sub

    Public Overloads Sub RestituisciAziendeGestTAsync(userState As Object)
        If (Me.RestituisciAziendeGestTOperationCompleted Is Nothing) Then
            Me.RestituisciAziendeGestTOperationCompleted = AddressOf Me.OnRestituisciAziendeGestTOperationCompleted
        End If
        ' The same empty array on the asynchronous path.
        Me.InvokeAsync("RestituisciAziendeGestT", New Object(-1) {}, Me.RestituisciAziendeGestTOperationCompleted, userState)
    End Sub

    Private Sub OnRestituisciAziendeGestTOperationCompleted(arg As Object)
        If (Not (Me.RestituisciAziendeGestTCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent RestituisciAziendeGestTCompleted(Me, New RestituisciAziendeGestTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The only operation here whose return type is Object rather than DataSet.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/RestituisciConnString", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function RestituisciConnString(pss As String) As Object
        ' pss is sent as the operation's single argument.
        Dim results() As Object = Me.Invoke("RestituisciConnString", New Object() {pss})
        ' Returns element 0 with no cast, so the caller gets whatever type the serializer produced
        ' for the reply and must convert it; a Nothing value comes back as Nothing.
        Return results(0)
    End Function

    Public Overloads Sub RestituisciConnStringAsync(pss As String)
        Me.RestituisciConnStringAsync(pss, Nothing)
    End Sub

    Public Overloads Sub RestituisciConnStringAsync(pss As String, userState As Object)
        If (Me.RestituisciConnStringOperationCompleted Is Nothing) Then
            Me.RestituisciConnStringOperationCompleted = AddressOf Me.OnRestituisciConnStringOperationCompleted
        End If
        Me.InvokeAsync("RestituisciConnString", New Object() {pss}, Me.RestituisciConnStringOperationCompleted, userState)
    End Sub

    Private Sub OnRestituisciConnStringOperationCompleted(arg As Object)
        If (Not (Me.RestituisciConnStringCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the Results array to RestituisciConnStringCompletedEventArgs, so the uncast
            ' reply value travels with the event.
            RaiseEvent RestituisciConnStringCompleted(Me, New RestituisciConnStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Sends pss and qry and expects no return value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/RunQueryPers", RequestNamespace:="http://services.example/", ResponseNamespace:="http://services.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Sub RunQueryPers(pss As String, qry As String)
        ' Both strings are sent in the order pss, qry; being a Sub, this discards the results
        ' array, and the caller learns only whether an exception was raised.
        Me.Invoke("RunQueryPers", New Object() {pss, qry})
    End Sub

    Public Overloads Sub RunQueryPersAsync(pss As String, qry As String)
        Me.RunQueryPersAsync(pss, qry, Nothing)
    End Sub

    Public Overloads Sub RunQueryPersAsync(pss As String, qry As String, userState As Object)
        If (Me.RunQueryPersOperationCompleted Is Nothing) Then
            Me.RunQueryPersOperationCompleted = AddressOf Me.OnRunQueryPersOperationCompleted
        End If
        ' Keeps the same order as the blocking call.
        Me.InvokeAsync("RunQueryPers", New Object() {pss, qry}, Me.RunQueryPersOperationCompleted, userState)
    End Sub

    Private Sub OnRunQueryPersOperationCompleted(arg As Object)
        If (Not (Me.RunQueryPersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Like the other Sub operations, the event carries only Error, Cancelled and
            ' UserState, so nothing the server returns reaches the subscriber.
            RaiseEvent RunQueryPersCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
End Class

End Namespace
