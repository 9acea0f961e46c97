' Client-side calls to a SOAP web service, with each remote operation exposed as a blocking method
' and a pair of asynchronous overloads, plus a private completion handler for each asynchronous
' operation. A blocking method passes the operation name and an argument array to the inherited
' Invoke. Invoke serializes a document/literal wrapped request, waits for the reply and returns
' the deserialized return value as the first element of an object array. An asynchronous call goes
' through InvokeAsync with a completion delegate cached in a per-operation field. When the reply
' arrives, that operation's handler turns the inherited InvokeCompletedEventArgs into event
' arguments and raises the matching Completed event, but only if a handler is attached. Most
' operations take a codiceAttivazione string and return a Boolean, Integer, String or DataSet, or
' nothing at all.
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
        
        '''<remarks/>
        Public Overloads Sub ModificaPostazioniAbilitabiliAttiveAsync(ByVal codiceAttivazione As String, ByVal PostazioniAbiltabili As String)
            ' Shorthand overload that forwards a Nothing userState. A Completed handler therefore
            ' cannot use state to tell this call apart from other pending calls of the same
            ' operation.
            Me.ModificaPostazioniAbilitabiliAttiveAsync(codiceAttivazione, PostazioniAbiltabili, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ModificaPostazioniAbilitabiliAttiveAsync(ByVal codiceAttivazione As String, ByVal PostazioniAbiltabili As String, ByVal userState As Object)
            ' The completion delegate is created on first use and kept in the field for every
            ' later call. Without it the handler below would never run, and
            ' ModificaPostazioniAbilitabiliAttiveCompleted would never fire.
            If (Me.ModificaPostazioniAbilitabiliAttiveOperationCompleted Is Nothing) Then
                Me.ModificaPostazioniAbilitabiliAttiveOperationCompleted = AddressOf Me.OnModificaPostazioniAbilitabiliAttiveOperationCompleted
            End If
            ' InvokeAsync uses the operation name string to find this operation's SOAP metadata on
            ' the class, so the string must match it exactly. The array order must match the
            ' service's parameter order: swapping the two strings would send each value under the
            ' other parameter's element. The call returns at once, and the outcome, including any
            ' fault, arrives only through the callback.
            Me.InvokeAsync("ModificaPostazioniAbilitabiliAttive", New Object() {codiceAttivazione, PostazioniAbiltabili}, Me.ModificaPostazioniAbilitabiliAttiveOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync hands this method an InvokeCompletedEventArgs typed as Object, routed
        ''' through the synchronization context that was current when the call started. With a UI
        ''' context, a handler of the raised event can therefore touch controls directly.
        ''' </summary>
        Private Sub OnModificaPostazioniAbilitabiliAttiveOperationCompleted(ByVal arg As Object)
            ' ModificaPostazioniAbilitabiliAttiveCompletedEvent is the hidden backing delegate of
            ' the event. Checking it for Nothing avoids building arguments when nobody listens,
            ' but it also means an error from the call is then not reported anywhere.
            If (Not (Me.ModificaPostazioniAbilitabiliAttiveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This operation returns no value, so only Error, Cancelled and UserState are
                ' passed on. A listener must check Error before treating the call as successful.
                RaiseEvent ModificaPostazioniAbilitabiliAttiveCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControlloAttivazioneDefinitiva", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ControlloAttivazioneDefinitiva(ByVal codiceAttivazione As String) As Boolean
            ' Invoke blocks the calling thread until the reply is parsed. It throws on a SOAP
            ' fault or a transport failure, so no value comes back in those cases. Element 0 of
            ' the result array holds the deserialized return value.
            Dim results() As Object = Me.Invoke("ControlloAttivazioneDefinitiva", New Object() {codiceAttivazione})
            ' CType from Object goes through the runtime conversion helpers, so a Nothing in
            ' element 0 becomes False instead of raising an exception.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ControlloAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String)
            ' Forwards with a Nothing userState. Pass an explicit state through the other overload
            ' when several checks may be pending at once and the handler must tell them apart.
            Me.ControlloAttivazioneDefinitivaAsync(codiceAttivazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ControlloAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' The callback field is filled lazily, once per proxy instance. Every later
            ' ControlloAttivazioneDefinitivaAsync call reuses the same delegate.
            If (Me.ControlloAttivazioneDefinitivaOperationCompleted Is Nothing) Then
                Me.ControlloAttivazioneDefinitivaOperationCompleted = AddressOf Me.OnControlloAttivazioneDefinitivaOperationCompleted
            End If
            ' One-element argument array; the single string becomes the only child of the wrapped
            ' request element.
            Me.InvokeAsync("ControlloAttivazioneDefinitiva", New Object() {codiceAttivazione}, Me.ControlloAttivazioneDefinitivaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for ControlloAttivazioneDefinitivaAsync. It receives the inherited
        ''' InvokeCompletedEventArgs typed as Object and does nothing unless a handler is attached
        ''' to the event.
        ''' </summary>
        Private Sub OnControlloAttivazioneDefinitivaOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControlloAttivazioneDefinitivaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is passed to
                ' ControlloAttivazioneDefinitivaCompletedEventArgs together with Error. Any value
                ' read from that array is meaningful only when Error is Nothing and Cancelled is
                ' False.
                RaiseEvent ControlloAttivazioneDefinitivaCompleted(Me, New ControlloAttivazioneDefinitivaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControlloAttivazioneTrial", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ControlloAttivazioneTrial(ByVal codiceAttivazione As String) As Boolean
            ' Same request shape as ControlloAttivazioneDefinitiva, differing only in the
            ' SOAPAction and wrapper element name. Mixing up the two names in this string would
            ' silently query the other operation.
            Dim results() As Object = Me.Invoke("ControlloAttivazioneTrial", New Object() {codiceAttivazione})
            ' As with the other Boolean checks, a Nothing result converts to False. A False here
            ' therefore does not by itself show that the server answered negatively.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ControlloAttivazioneTrialAsync(ByVal codiceAttivazione As String)
            ' Forwards a Nothing userState to the full overload.
            Me.ControlloAttivazioneTrialAsync(codiceAttivazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ControlloAttivazioneTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' Lazy, one-time creation of the completion delegate shared by all
            ' ControlloAttivazioneTrialAsync calls on this instance.
            If (Me.ControlloAttivazioneTrialOperationCompleted Is Nothing) Then
                Me.ControlloAttivazioneTrialOperationCompleted = AddressOf Me.OnControlloAttivazioneTrialOperationCompleted
            End If
            ' Starts the request and returns at once. The Boolean answer is available only in the
            ' ControlloAttivazioneTrialCompleted event arguments.
            Me.InvokeAsync("ControlloAttivazioneTrial", New Object() {codiceAttivazione}, Me.ControlloAttivazioneTrialOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for ControlloAttivazioneTrialAsync, called with the completed call's
        ''' InvokeCompletedEventArgs typed as Object.
        ''' </summary>
        Private Sub OnControlloAttivazioneTrialOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControlloAttivazioneTrialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied from the inherited arguments
                ' in that order; keep the order if the argument class changes.
                RaiseEvent ControlloAttivazioneTrialCompleted(Me, New ControlloAttivazioneTrialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/PostazioneAbilitateResidue", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PostazioneAbilitateResidue(ByVal codiceAttivazione As String) As Integer
            ' The serializer builds element 0 from the reply using this method's declared Integer
            ' return type, so it arrives as a boxed number, not text.
            Dim results() As Object = Me.Invoke("PostazioneAbilitateResidue", New Object() {codiceAttivazione})
            ' The cast unboxes the value. A Nothing would convert to 0, which cannot be told apart
            ' from a genuine count of zero.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PostazioneAbilitateResidueAsync(ByVal codiceAttivazione As String)
            ' Forwards a Nothing userState to the full overload.
            Me.PostazioneAbilitateResidueAsync(codiceAttivazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PostazioneAbilitateResidueAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' The delegate is cached so repeated calls do not allocate a new callback each time.
            If (Me.PostazioneAbilitateResidueOperationCompleted Is Nothing) Then
                Me.PostazioneAbilitateResidueOperationCompleted = AddressOf Me.OnPostazioneAbilitateResidueOperationCompleted
            End If
            ' A one-element argument array carrying the activation code.
            Me.InvokeAsync("PostazioneAbilitateResidue", New Object() {codiceAttivazione}, Me.PostazioneAbilitateResidueOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PostazioneAbilitateResidueAsync.
        ''' </summary>
        Private Sub OnPostazioneAbilitateResidueOperationCompleted(ByVal arg As Object)
            If (Not (Me.PostazioneAbilitateResidueCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer count stays inside Results.
                ' PostazioneAbilitateResidueCompletedEventArgs receives the array as is, together
                ' with the error and cancellation state.
                RaiseEvent PostazioneAbilitateResidueCompleted(Me, New PostazioneAbilitateResidueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/PostazioneAbilitateResidueTrial", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PostazioneAbilitateResidueTrial(ByVal codiceAttivazione As String) As Integer
            ' Same request shape as PostazioneAbilitateResidue. Only the operation name and
            ' SOAPAction decide which count the server returns.
            Dim results() As Object = Me.Invoke("PostazioneAbilitateResidueTrial", New Object() {codiceAttivazione})
            ' Unboxes the Integer; a Nothing reply would yield 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PostazioneAbilitateResidueTrialAsync(ByVal codiceAttivazione As String)
            ' Forwards a Nothing userState to the full overload.
            Me.PostazioneAbilitateResidueTrialAsync(codiceAttivazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PostazioneAbilitateResidueTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' Lazy one-time creation of the completion delegate for this operation.
            If (Me.PostazioneAbilitateResidueTrialOperationCompleted Is Nothing) Then
                Me.PostazioneAbilitateResidueTrialOperationCompleted = AddressOf Me.OnPostazioneAbilitateResidueTrialOperationCompleted
            End If
            ' The operation name string and the method whose metadata InvokeAsync looks up must
            ' stay in step if either is renamed.
            Me.InvokeAsync("PostazioneAbilitateResidueTrial", New Object() {codiceAttivazione}, Me.PostazioneAbilitateResidueTrialOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PostazioneAbilitateResidueTrialAsync.
        ''' </summary>
        Private Sub OnPostazioneAbilitateResidueTrialOperationCompleted(ByVal arg As Object)
            If (Not (Me.PostazioneAbilitateResidueTrialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the event only after the listener check above, using arguments that carry
                ' the raw Results array.
                RaiseEvent PostazioneAbilitateResidueTrialCompleted(Me, New PostazioneAbilitateResidueTrialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControllaTutteLeAttivazioni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ControllaTutteLeAttivazioni() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length array, because the operation takes no parameters.
            ' The wrapped request element is sent with no children.
            Dim results() As Object = Me.Invoke("ControllaTutteLeAttivazioni", New Object(-1) {})
            ' The DataSet is rebuilt on the client from the schema and rows in the reply. Its
            ' tables and columns are whatever the server sends, so code reading named columns
            ' depends on the server keeping that shape.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ControllaTutteLeAttivazioniAsync()
            ' Forwards a Nothing userState to the full overload.
            Me.ControllaTutteLeAttivazioniAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ControllaTutteLeAttivazioniAsync(ByVal userState As Object)
            ' Creates the cached completion delegate on the first asynchronous call.
            If (Me.ControllaTutteLeAttivazioniOperationCompleted Is Nothing) Then
                Me.ControllaTutteLeAttivazioniOperationCompleted = AddressOf Me.OnControllaTutteLeAttivazioniOperationCompleted
            End If
            ' Empty argument array, as in the blocking call; adding an element here without a
            ' matching service parameter would change the request the server receives.
            Me.InvokeAsync("ControllaTutteLeAttivazioni", New Object(-1) {}, Me.ControllaTutteLeAttivazioniOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for ControllaTutteLeAttivazioniAsync.
        ''' </summary>
        Private Sub OnControllaTutteLeAttivazioniOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControllaTutteLeAttivazioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataSet stays inside Results, and reading it is meaningful only when Error
                ' is Nothing.
                RaiseEvent ControllaTutteLeAttivazioniCompleted(Me, New ControllaTutteLeAttivazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/DataSetTabellaSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DataSetTabellaSoftware() As System.Data.DataSet
            ' Another parameterless operation: the zero-length array produces an empty wrapper
            ' element.
            Dim results() As Object = Me.Invoke("DataSetTabellaSoftware", New Object(-1) {})
            ' Casts the deserialized DataSet. A Nothing reply gives Nothing, so callers should
            ' check it before reading Tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DataSetTabellaSoftwareAsync()
            ' Forwards a Nothing userState to the full overload.
            Me.DataSetTabellaSoftwareAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DataSetTabellaSoftwareAsync(ByVal userState As Object)
            ' One delegate per instance, created on demand.
            If (Me.DataSetTabellaSoftwareOperationCompleted Is Nothing) Then
                Me.DataSetTabellaSoftwareOperationCompleted = AddressOf Me.OnDataSetTabellaSoftwareOperationCompleted
            End If
            ' Starts the parameterless request without blocking.
            Me.InvokeAsync("DataSetTabellaSoftware", New Object(-1) {}, Me.DataSetTabellaSoftwareOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for DataSetTabellaSoftwareAsync.
        ''' </summary>
        Private Sub OnDataSetTabellaSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.DataSetTabellaSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw results and status on to
                ' DataSetTabellaSoftwareCompletedEventArgs.
                RaiseEvent DataSetTabellaSoftwareCompleted(Me, New DataSetTabellaSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InserisciCodiceAttivazioneAnnuale", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InserisciCodiceAttivazioneAnnuale(ByVal CodiceAttivazioneAnnuale As String, ByVal codiceAttivazione As String)
            ' The result array from Invoke is discarded, so success is shown only by the absence
            ' of an exception. The array order, CodiceAttivazioneAnnuale first and
            ' codiceAttivazione second, must follow the parameter list, because both are strings
            ' and a swap would not be caught.
            Me.Invoke("InserisciCodiceAttivazioneAnnuale", New Object() {CodiceAttivazioneAnnuale, codiceAttivazione})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InserisciCodiceAttivazioneAnnualeAsync(ByVal CodiceAttivazioneAnnuale As String, ByVal codiceAttivazione As String)
            ' Forwards both codes unchanged, with a Nothing userState.
            Me.InserisciCodiceAttivazioneAnnualeAsync(CodiceAttivazioneAnnuale, codiceAttivazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InserisciCodiceAttivazioneAnnualeAsync(ByVal CodiceAttivazioneAnnuale As String, ByVal codiceAttivazione As String, ByVal userState As Object)
            ' Lazily creates the completion delegate for this operation.
            If (Me.InserisciCodiceAttivazioneAnnualeOperationCompleted Is Nothing) Then
                Me.InserisciCodiceAttivazioneAnnualeOperationCompleted = AddressOf Me.OnInserisciCodiceAttivazioneAnnualeOperationCompleted
            End If
            ' Same argument order as the blocking call; the two strings must not be swapped.
            Me.InvokeAsync("InserisciCodiceAttivazioneAnnuale", New Object() {CodiceAttivazioneAnnuale, codiceAttivazione}, Me.InserisciCodiceAttivazioneAnnualeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for InserisciCodiceAttivazioneAnnualeAsync.
        ''' </summary>
        Private Sub OnInserisciCodiceAttivazioneAnnualeOperationCompleted(ByVal arg As Object)
            If (Not (Me.InserisciCodiceAttivazioneAnnualeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no return value, the plain AsyncCompletedEventArgs carries only the error,
                ' the cancellation flag and the caller's state.
                RaiseEvent InserisciCodiceAttivazioneAnnualeCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControllaAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ControllaAttivazione(ByVal codiceAttivazione As String, ByVal idSoftware As String) As System.Data.DataSet
            ' The two strings go in declaration order, codiceAttivazione then idSoftware.
            ' Reversing them would still serialize without error but would query with the wrong
            ' values.
            Dim results() As Object = Me.Invoke("ControllaAttivazione", New Object() {codiceAttivazione, idSoftware})
            ' Returns the DataSet deserialized from the reply, or Nothing if none was sent.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ControllaAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String)
            ' Forwards both arguments with a Nothing userState.
            Me.ControllaAttivazioneAsync(codiceAttivazione, idSoftware, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ControllaAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal userState As Object)
            ' Creates the shared completion delegate on first use.
            If (Me.ControllaAttivazioneOperationCompleted Is Nothing) Then
                Me.ControllaAttivazioneOperationCompleted = AddressOf Me.OnControllaAttivazioneOperationCompleted
            End If
            ' The argument order matches the blocking ControllaAttivazione call.
            Me.InvokeAsync("ControllaAttivazione", New Object() {codiceAttivazione, idSoftware}, Me.ControllaAttivazioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for ControllaAttivazioneAsync.
        ''' </summary>
        Private Sub OnControllaAttivazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControllaAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataSet stays in the Results array passed to
                ' ControllaAttivazioneCompletedEventArgs.
                RaiseEvent ControllaAttivazioneCompleted(Me, New ControllaAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControllaICodiciAttivazioneAnnualiAttivazioni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ControllaICodiciAttivazioneAnnualiAttivazioni(ByVal codiceAttivazione As String) As System.Data.DataSet
            ' Sends the single activation code and blocks until the DataSet reply is parsed.
            Dim results() As Object = Me.Invoke("ControllaICodiciAttivazioneAnnualiAttivazioni", New Object() {codiceAttivazione})
            ' A Nothing reply is returned as Nothing rather than an empty DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ControllaICodiciAttivazioneAnnualiAttivazioniAsync(ByVal codiceAttivazione As String)
            ' Forwards a Nothing userState to the full overload.
            Me.ControllaICodiciAttivazioneAnnualiAttivazioniAsync(codiceAttivazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ControllaICodiciAttivazioneAnnualiAttivazioniAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' Lazy one-time creation of the completion delegate.
            If (Me.ControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted Is Nothing) Then
                Me.ControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted = AddressOf Me.OnControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted
            End If
            ' Non-blocking form of the same request; the DataSet arrives only through the
            ' Completed event.
            Me.InvokeAsync("ControllaICodiciAttivazioneAnnualiAttivazioni", New Object() {codiceAttivazione}, Me.ControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for ControllaICodiciAttivazioneAnnualiAttivazioniAsync.
        ''' </summary>
        Private Sub OnControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControllaICodiciAttivazioneAnnualiAttivazioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results array, error, cancellation and state are copied into the
                ' event-specific arguments.
                RaiseEvent ControllaICodiciAttivazioneAnnualiAttivazioniCompleted(Me, New ControllaICodiciAttivazioneAnnualiAttivazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ProcediAdCancellazioneDiUnAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ProcediAdCancellazioneDiUnAttivazione(ByVal codiceAttivazione As String)
            ' No value is returned, so a caller learns of failure only through the exception
            ' Invoke throws. A caught-and-ignored exception leaves no trace of whether the server
            ' acted.
            Me.Invoke("ProcediAdCancellazioneDiUnAttivazione", New Object() {codiceAttivazione})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProcediAdCancellazioneDiUnAttivazioneAsync(ByVal codiceAttivazione As String)
            ' Forwards a Nothing userState to the full overload.
            Me.ProcediAdCancellazioneDiUnAttivazioneAsync(codiceAttivazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ProcediAdCancellazioneDiUnAttivazioneAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' Creates the completion delegate once and reuses it afterwards.
            If (Me.ProcediAdCancellazioneDiUnAttivazioneOperationCompleted Is Nothing) Then
                Me.ProcediAdCancellazioneDiUnAttivazioneOperationCompleted = AddressOf Me.OnProcediAdCancellazioneDiUnAttivazioneOperationCompleted
            End If
            ' Returns immediately. A failure surfaces only as Error in the Completed event, and
            ' only if a listener is attached.
            Me.InvokeAsync("ProcediAdCancellazioneDiUnAttivazione", New Object() {codiceAttivazione}, Me.ProcediAdCancellazioneDiUnAttivazioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for ProcediAdCancellazioneDiUnAttivazioneAsync.
        ''' </summary>
        Private Sub OnProcediAdCancellazioneDiUnAttivazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProcediAdCancellazioneDiUnAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no return value, only the status fields are forwarded.
                RaiseEvent ProcediAdCancellazioneDiUnAttivazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControlloDurataTrialInNumeroGiorni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ControlloDurataTrialInNumeroGiorni(ByVal codiceAttivazione As String) As String
            ' The declared return type is String, so the serializer keeps the reply as text.
            Dim results() As Object = Me.Invoke("ControlloDurataTrialInNumeroGiorni", New Object() {codiceAttivazione})
            ' The text is returned as is; callers needing a number must parse it themselves and
            ' handle Nothing or non-numeric text.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ControlloDurataTrialInNumeroGiorniAsync(ByVal codiceAttivazione As String)
            ' Forwards a Nothing userState to the full overload.
            Me.ControlloDurataTrialInNumeroGiorniAsync(codiceAttivazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ControlloDurataTrialInNumeroGiorniAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' The completion delegate is created on the first asynchronous call.
            If (Me.ControlloDurataTrialInNumeroGiorniOperationCompleted Is Nothing) Then
                Me.ControlloDurataTrialInNumeroGiorniOperationCompleted = AddressOf Me.OnControlloDurataTrialInNumeroGiorniOperationCompleted
            End If
            ' Starts the request with the single activation code.
            Me.InvokeAsync("ControlloDurataTrialInNumeroGiorni", New Object() {codiceAttivazione}, Me.ControlloDurataTrialInNumeroGiorniOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for ControlloDurataTrialInNumeroGiorniAsync.
        ''' </summary>
        Private Sub OnControlloDurataTrialInNumeroGiorniOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControlloDurataTrialInNumeroGiorniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw Results array, whose string is valid only when Error is Nothing.
                RaiseEvent ControlloDurataTrialInNumeroGiorniCompleted(Me, New ControlloDurataTrialInNumeroGiorniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CreaChiaveAttivazioneCriptataDaPartitaIVA", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreaChiaveAttivazioneCriptataDaPartitaIVA(ByVal codiceAttivazione As String) As String
            ' Only codiceAttivazione is sent; the returned string is produced entirely by the
            ' server, and nothing is computed on the client.
            Dim results() As Object = Me.Invoke("CreaChiaveAttivazioneCriptataDaPartitaIVA", New Object() {codiceAttivazione})
            ' Returns the server's string unchanged, or Nothing if the reply carried none.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreaChiaveAttivazioneCriptataDaPartitaIVAAsync(ByVal codiceAttivazione As String)
            ' Forwards a Nothing userState to the full overload.
            Me.CreaChiaveAttivazioneCriptataDaPartitaIVAAsync(codiceAttivazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreaChiaveAttivazioneCriptataDaPartitaIVAAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' Lazy creation of the cached completion delegate.
            If (Me.CreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted Is Nothing) Then
                Me.CreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted = AddressOf Me.OnCreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted
            End If
            ' Non-blocking form; the resulting string is delivered in the Completed event
            ' arguments.
            Me.InvokeAsync("CreaChiaveAttivazioneCriptataDaPartitaIVA", New Object() {codiceAttivazione}, Me.CreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for CreaChiaveAttivazioneCriptataDaPartitaIVAAsync.
        ''' </summary>
        Private Sub OnCreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreaChiaveAttivazioneCriptataDaPartitaIVACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the results array and status into the event-specific arguments.
                RaiseEvent CreaChiaveAttivazioneCriptataDaPartitaIVACompleted(Me, New CreaChiaveAttivazioneCriptataDaPartitaIVACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/MetodoDiDecripatazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MetodoDiDecripatazione(ByVal DaDecriptare As String) As String
            ' DaDecriptare is sent as is and the server's string comes back as is; this method
            ' transforms nothing on the client.
            Dim results() As Object = Me.Invoke("MetodoDiDecripatazione", New Object() {DaDecriptare})
            ' The reply is already a string, so the cast only changes the static type.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MetodoDiDecripatazioneAsync(ByVal DaDecriptare As String)
            ' Forwards a Nothing userState to the full overload.
            Me.MetodoDiDecripatazioneAsync(DaDecriptare, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MetodoDiDecripatazioneAsync(ByVal DaDecriptare As String, ByVal userState As Object)
            ' Creates the completion delegate on first use.
            If (Me.MetodoDiDecripatazioneOperationCompleted Is Nothing) Then
                Me.MetodoDiDecripatazioneOperationCompleted = AddressOf Me.OnMetodoDiDecripatazioneOperationCompleted
            End If
            ' The single string argument is placed in a one-element array, as in the blocking
            ' call.
            Me.InvokeAsync("MetodoDiDecripatazione", New Object() {DaDecriptare}, Me.MetodoDiDecripatazioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for MetodoDiDecripatazioneAsync.
        ''' </summary>
        Private Sub OnMetodoDiDecripatazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.MetodoDiDecripatazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result remains inside Results for
                ' MetodoDiDecripatazioneCompletedEventArgs.
                RaiseEvent MetodoDiDecripatazioneCompleted(Me, New MetodoDiDecripatazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/MandaEmailAttivazioneTrial", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub MandaEmailAttivazioneTrial(ByVal codiceAttivazione As String)
            ' Fire-and-check call: nothing is returned, and any server-side failure appears only
            ' as an exception from Invoke.
            Me.Invoke("MandaEmailAttivazioneTrial", New Object() {codiceAttivazione})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MandaEmailAttivazioneTrialAsync(ByVal codiceAttivazione As String)
            ' Forwards a Nothing userState to the full overload.
            Me.MandaEmailAttivazioneTrialAsync(codiceAttivazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MandaEmailAttivazioneTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' Creates the completion delegate once and reuses it afterwards.
            If (Me.MandaEmailAttivazioneTrialOperationCompleted Is Nothing) Then
                Me.MandaEmailAttivazioneTrialOperationCompleted = AddressOf Me.OnMandaEmailAttivazioneTrialOperationCompleted
            End If
            ' Returns before the server finishes; completion is reported only through
            ' MandaEmailAttivazioneTrialCompleted.
            Me.InvokeAsync("MandaEmailAttivazioneTrial", New Object() {codiceAttivazione}, Me.MandaEmailAttivazioneTrialOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for MandaEmailAttivazioneTrialAsync.
        ''' </summary>
        Private Sub OnMandaEmailAttivazioneTrialOperationCompleted(ByVal arg As Object)
            If (Not (Me.MandaEmailAttivazioneTrialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with the other calls that return nothing, only Error, Cancelled and UserState
                ' reach the listener.
                RaiseEvent MandaEmailAttivazioneTrialCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
