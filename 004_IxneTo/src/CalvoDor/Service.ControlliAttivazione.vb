' Client side of a SOAP web service: each remote operation appears as a blocking method plus two
' asynchronous overloads, sending string arguments and getting back a DataSet, a string, a
' Boolean, a byte array, an untyped Object or nothing. Blocking methods hand their arguments to
' the inherited Invoke and cast the first element of the returned array. Asynchronous overloads
' hand the same array to InvokeAsync, together with a per-operation callback delegate that is
' created on first use and kept in an instance field. When a call finishes, a private handler
' turns the framework's completion data into that operation's Completed event, so callers must
' subscribe before starting a call or its outcome is dropped.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CalvoDor

    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Completion callback passed to InvokeAsync; the framework delivers its
        ''' InvokeCompletedEventArgs typed as Object because the SendOrPostCallback delegate only
        ''' carries an Object.
        ''' </summary>
        Private Sub OnPostazioneAbilitateResidueTrialOperationCompleted(ByVal arg As Object)
            ' Tests the event's implicit backing field, which stays Nothing while no handler is
            ' attached; with no subscriber the result, error or cancellation of the call is
            ' discarded silently and nothing is thrown to anyone.
            If (Not (Me.PostazioneAbilitateResidueTrialCompletedEvent) Is Nothing) Then
                ' InvokeAsync posts an InvokeCompletedEventArgs to this callback, so the cast
                ' holds for calls started through it; invoking the handler directly with any other
                ' object would raise InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are forwarded unchanged, so a subscriber tells a
                ' fault or a cancellation apart from success by checking them first, and matches
                ' overlapping calls by the UserState it supplied.
                RaiseEvent PostazioneAbilitateResidueTrialCompleted(Me, New PostazioneAbilitateResidueTrialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Document/literal wrapped binding: the request body is one element named after the
        ''' operation in the request namespace, holding one child element per parameter named
        ''' exactly as the VB parameter, and the first argument is sent as the SOAPAction header.
        ''' Renaming a parameter or changing a namespace here changes the XML the service receives,
        ''' so the service must be changed to match.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControllaTutteLeAttivazioni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function ControllaTutteLeAttivazioni() As System.Data.DataSet
            ' New Object(-1) {} has zero elements, so the request wrapper carries no children;
            ' Invoke blocks the calling thread until the response arrives or the inherited Timeout
            ' elapses (100000 ms, i.e. 100 seconds, unless changed), and throws on a SOAP fault or
            ' transport error instead of returning.
            Dim results() As Object = Me.Invoke("ControllaTutteLeAttivazioni", New Object(-1) {})
            ' Invoke places the operation's return value at index 0; CType yields Nothing when no
            ' DataSet came back and throws InvalidCastException if the deserialized value has
            ' another type.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Passing Nothing as userState means the Completed event cannot tell this call apart from
        ''' any other started the same way, so use the two-argument overload when calls may overlap.
        ''' </summary>
        Public Overloads Sub ControllaTutteLeAttivazioniAsync()
            Me.ControllaTutteLeAttivazioniAsync(Nothing)
        End Sub

        ''' <summary>
        ''' userState comes back unchanged as UserState in the Completed event, letting a caller tag
        ''' each call and match results, and it is the key the inherited CancelAsync takes to cancel
        ''' that pending call.
        ''' </summary>
        Public Overloads Sub ControllaTutteLeAttivazioniAsync(ByVal userState As Object)
            ' The delegate is built on the first asynchronous call and reused afterwards, so every
            ' call of this operation completes through the same handler.
            If (Me.ControllaTutteLeAttivazioniOperationCompleted Is Nothing) Then
                Me.ControllaTutteLeAttivazioniOperationCompleted = AddressOf Me.OnControllaTutteLeAttivazioniOperationCompleted
            End If
            ' Returns at once; the request runs in the background and the callback is posted to
            ' the synchronization context current when this line ran, so in a Windows Forms or WPF
            ' program the Completed event is raised on the UI thread.
            Me.InvokeAsync("ControllaTutteLeAttivazioni", New Object(-1) {}, Me.ControllaTutteLeAttivazioniOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' The whole Results array is handed to the event arguments; the DataSet is the element at
        ''' index 0.
        ''' </summary>
        Private Sub OnControllaTutteLeAttivazioniOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControllaTutteLeAttivazioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ControllaTutteLeAttivazioniCompleted(Me, New ControllaTutteLeAttivazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' A DataSet return travels as an inline schema plus its rows and is rebuilt on the client,
        ''' so table and column names are decided by the service, not by this code.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/DataSetTabellaSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function DataSetTabellaSoftware() As System.Data.DataSet
            ' Same parameterless request shape as the operation above; only the operation name and
            ' SOAPAction differ.
            Dim results() As Object = Me.Invoke("DataSetTabellaSoftware", New Object(-1) {})
            Return CType(results(0), System.Data.DataSet)
        End Function

        Public Overloads Sub DataSetTabellaSoftwareAsync()
            Me.DataSetTabellaSoftwareAsync(Nothing)
        End Sub

        Public Overloads Sub DataSetTabellaSoftwareAsync(ByVal userState As Object)
            If (Me.DataSetTabellaSoftwareOperationCompleted Is Nothing) Then
                Me.DataSetTabellaSoftwareOperationCompleted = AddressOf Me.OnDataSetTabellaSoftwareOperationCompleted
            End If
            Me.InvokeAsync("DataSetTabellaSoftware", New Object(-1) {}, Me.DataSetTabellaSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OnDataSetTabellaSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.DataSetTabellaSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DataSetTabellaSoftwareCompleted(Me, New DataSetTabellaSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Operation with no return value: the wrapped response is empty, so the caller learns only
        ''' success or a fault. XML element names are case-sensitive, so the capital C of the first
        ''' parameter is part of what the service expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InserisciCodiceAttivazioneAnnuale", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub InserisciCodiceAttivazioneAnnuale(ByVal CodiceAttivazioneAnnuale As String, ByVal codiceAttivazione As String)
            ' The returned array is ignored because there is nothing to read; the two values go
            ' out in signature order, and a fault raised by the service surfaces here as a
            ' SoapException.
            Me.Invoke("InserisciCodiceAttivazioneAnnuale", New Object() {CodiceAttivazioneAnnuale, codiceAttivazione})
        End Sub

        ''' <summary>
        ''' Delegates with Nothing as state, so overlapping calls of this operation cannot be told
        ''' apart in the event.
        ''' </summary>
        Public Overloads Sub InserisciCodiceAttivazioneAnnualeAsync(ByVal CodiceAttivazioneAnnuale As String, ByVal codiceAttivazione As String)
            Me.InserisciCodiceAttivazioneAnnualeAsync(CodiceAttivazioneAnnuale, codiceAttivazione, Nothing)
        End Sub

        Public Overloads Sub InserisciCodiceAttivazioneAnnualeAsync(ByVal CodiceAttivazioneAnnuale As String, ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.InserisciCodiceAttivazioneAnnualeOperationCompleted Is Nothing) Then
                Me.InserisciCodiceAttivazioneAnnualeOperationCompleted = AddressOf Me.OnInserisciCodiceAttivazioneAnnualeOperationCompleted
            End If
            ' The argument array is built now and sent in the background with the same order as
            ' the blocking call, so both forms produce the same request body.
            Me.InvokeAsync("InserisciCodiceAttivazioneAnnuale", New Object() {CodiceAttivazioneAnnuale, codiceAttivazione}, Me.InserisciCodiceAttivazioneAnnualeOperationCompleted, userState)
        End Sub

        Private Sub OnInserisciCodiceAttivazioneAnnualeOperationCompleted(ByVal arg As Object)
            If (Not (Me.InserisciCodiceAttivazioneAnnualeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No Results are passed because the operation returns nothing; plain
                ' AsyncCompletedEventArgs carries only Error, Cancelled and UserState, so success
                ' is known only from Error being Nothing and Cancelled being False.
                RaiseEvent InserisciCodiceAttivazioneAnnualeCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two string arguments produce two child elements, codiceAttivazione then idSoftware,
        ''' named after these parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControllaAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function ControllaAttivazione(ByVal codiceAttivazione As String, ByVal idSoftware As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("ControllaAttivazione", New Object() {codiceAttivazione, idSoftware})
            ' CType of a missing result gives Nothing rather than an empty DataSet, so callers
            ' should test the value before reading its Tables.
            Return CType(results(0), System.Data.DataSet)
        End Function

        Public Overloads Sub ControllaAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String)
            Me.ControllaAttivazioneAsync(codiceAttivazione, idSoftware, Nothing)
        End Sub

        ''' <summary>
        ''' The cached delegate is shared by every call of this operation; a subscriber attached
        ''' before the response arrives receives the event, while one attached afterwards gets
        ''' nothing, since no outcome is stored for later.
        ''' </summary>
        Public Overloads Sub ControllaAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal userState As Object)
            If (Me.ControllaAttivazioneOperationCompleted Is Nothing) Then
                Me.ControllaAttivazioneOperationCompleted = AddressOf Me.OnControllaAttivazioneOperationCompleted
            End If
            Me.InvokeAsync("ControllaAttivazione", New Object() {codiceAttivazione, idSoftware}, Me.ControllaAttivazioneOperationCompleted, userState)
        End Sub

        Private Sub OnControllaAttivazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControllaAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ControllaAttivazioneCompleted(Me, New ControllaAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Single-argument operation returning a DataSet; the argument becomes the only child of
        ''' the request wrapper.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControllaICodiciAttivazioneAnnualiAttivazioni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function ControllaICodiciAttivazioneAnnualiAttivazioni(ByVal codiceAttivazione As String) As System.Data.DataSet
            ' The one-element array maps position 0 to the codiceAttivazione element.
            Dim results() As Object = Me.Invoke("ControllaICodiciAttivazioneAnnualiAttivazioni", New Object() {codiceAttivazione})
            Return CType(results(0), System.Data.DataSet)
        End Function

        Public Overloads Sub ControllaICodiciAttivazioneAnnualiAttivazioniAsync(ByVal codiceAttivazione As String)
            Me.ControllaICodiciAttivazioneAnnualiAttivazioniAsync(codiceAttivazione, Nothing)
        End Sub

        Public Overloads Sub ControllaICodiciAttivazioneAnnualiAttivazioniAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.ControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted Is Nothing) Then
                Me.ControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted = AddressOf Me.OnControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted
            End If
            Me.InvokeAsync("ControllaICodiciAttivazioneAnnualiAttivazioni", New Object() {codiceAttivazione}, Me.ControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted, userState)
        End Sub

        Private Sub OnControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControllaICodiciAttivazioneAnnualiAttivazioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ControllaICodiciAttivazioneAnnualiAttivazioniCompleted(Me, New ControllaICodiciAttivazioneAnnualiAttivazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a Boolean; the single string argument is sent unchanged under the element name
        ''' piva.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/isAppEnabled", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function isAppEnabled(ByVal piva As String) As Boolean
            Dim results() As Object = Me.Invoke("isAppEnabled", New Object() {piva})
            ' CType unboxes the value at index 0; in VB a Nothing element converts to False, so an
            ' absent value and a False answer reach the caller the same way.
            Return CType(results(0), Boolean)
        End Function

        Public Overloads Sub isAppEnabledAsync(ByVal piva As String)
            Me.isAppEnabledAsync(piva, Nothing)
        End Sub

        ''' <summary>
        ''' The Boolean reaches subscribers boxed at index 0 of the Results array passed to the
        ''' event arguments.
        ''' </summary>
        Public Overloads Sub isAppEnabledAsync(ByVal piva As String, ByVal userState As Object)
            If (Me.isAppEnabledOperationCompleted Is Nothing) Then
                Me.isAppEnabledOperationCompleted = AddressOf Me.OnisAppEnabledOperationCompleted
            End If
            Me.InvokeAsync("isAppEnabled", New Object() {piva}, Me.isAppEnabledOperationCompleted, userState)
        End Sub

        Private Sub OnisAppEnabledOperationCompleted(ByVal arg As Object)
            If (Not (Me.isAppEnabledCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent isAppEnabledCompleted(Me, New isAppEnabledCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' No value comes back, so a caller learns about failure only through the exception Invoke
        ''' raises.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ProcediAdCancellazioneDiUnAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub ProcediAdCancellazioneDiUnAttivazione(ByVal codiceAttivazione As String)
            ' Result array discarded; only completion without exception signals that the service
            ' accepted the request.
            Me.Invoke("ProcediAdCancellazioneDiUnAttivazione", New Object() {codiceAttivazione})
        End Sub

        Public Overloads Sub ProcediAdCancellazioneDiUnAttivazioneAsync(ByVal codiceAttivazione As String)
            Me.ProcediAdCancellazioneDiUnAttivazioneAsync(codiceAttivazione, Nothing)
        End Sub

        ''' <summary>
        ''' Same lazy delegate caching as every other operation; the handler raises an event without
        ''' Results.
        ''' </summary>
        Public Overloads Sub ProcediAdCancellazioneDiUnAttivazioneAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.ProcediAdCancellazioneDiUnAttivazioneOperationCompleted Is Nothing) Then
                Me.ProcediAdCancellazioneDiUnAttivazioneOperationCompleted = AddressOf Me.OnProcediAdCancellazioneDiUnAttivazioneOperationCompleted
            End If
            Me.InvokeAsync("ProcediAdCancellazioneDiUnAttivazione", New Object() {codiceAttivazione}, Me.ProcediAdCancellazioneDiUnAttivazioneOperationCompleted, userState)
        End Sub

        Private Sub OnProcediAdCancellazioneDiUnAttivazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProcediAdCancellazioneDiUnAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ProcediAdCancellazioneDiUnAttivazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Although the operation's result is declared as a string, callers needing a number must
        ''' parse it themselves and handle Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControlloDurataTrialInNumeroGiorni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function ControlloDurataTrialInNumeroGiorni(ByVal codiceAttivazione As String) As String
            Dim results() As Object = Me.Invoke("ControlloDurataTrialInNumeroGiorni", New Object() {codiceAttivazione})
            ' CType from Object to String leaves Nothing as Nothing, so a missing value is not
            ' turned into an empty string.
            Return CType(results(0), String)
        End Function

        Public Overloads Sub ControlloDurataTrialInNumeroGiorniAsync(ByVal codiceAttivazione As String)
            Me.ControlloDurataTrialInNumeroGiorniAsync(codiceAttivazione, Nothing)
        End Sub

        Public Overloads Sub ControlloDurataTrialInNumeroGiorniAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.ControlloDurataTrialInNumeroGiorniOperationCompleted Is Nothing) Then
                Me.ControlloDurataTrialInNumeroGiorniOperationCompleted = AddressOf Me.OnControlloDurataTrialInNumeroGiorniOperationCompleted
            End If
            Me.InvokeAsync("ControlloDurataTrialInNumeroGiorni", New Object() {codiceAttivazione}, Me.ControlloDurataTrialInNumeroGiorniOperationCompleted, userState)
        End Sub

        Private Sub OnControlloDurataTrialInNumeroGiorniOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControlloDurataTrialInNumeroGiorniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ControlloDurataTrialInNumeroGiorniCompleted(Me, New ControlloDurataTrialInNumeroGiorniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' One string in, one string out; the client does no processing of either, so the returned
        ''' text is exactly what the service produced.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CreaChiaveAttivazioneCriptataDaPartitaIVA", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function CreaChiaveAttivazioneCriptataDaPartitaIVA(ByVal codiceAttivazione As String) As String
            Dim results() As Object = Me.Invoke("CreaChiaveAttivazioneCriptataDaPartitaIVA", New Object() {codiceAttivazione})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub CreaChiaveAttivazioneCriptataDaPartitaIVAAsync(ByVal codiceAttivazione As String)
            Me.CreaChiaveAttivazioneCriptataDaPartitaIVAAsync(codiceAttivazione, Nothing)
        End Sub

        ''' <summary>
        ''' The string result is delivered at index 0 of Results in the Completed event, not as a
        ''' return value.
        ''' </summary>
        Public Overloads Sub CreaChiaveAttivazioneCriptataDaPartitaIVAAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.CreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted Is Nothing) Then
                Me.CreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted = AddressOf Me.OnCreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted
            End If
            Me.InvokeAsync("CreaChiaveAttivazioneCriptataDaPartitaIVA", New Object() {codiceAttivazione}, Me.CreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted, userState)
        End Sub

        Private Sub OnCreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreaChiaveAttivazioneCriptataDaPartitaIVACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreaChiaveAttivazioneCriptataDaPartitaIVACompleted(Me, New CreaChiaveAttivazioneCriptataDaPartitaIVACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' DaDecriptare is sent as-is and the service's string is returned untouched; no
        ''' transformation happens on the client, so the outcome depends entirely on the remote
        ''' side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/MetodoDiDecripatazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MetodoDiDecripatazione(ByVal DaDecriptare As String) As String
            Dim results() As Object = Me.Invoke("MetodoDiDecripatazione", New Object() {DaDecriptare})
            ' Cast to String after deserialization; an element of another type would make CType
            ' throw InvalidCastException.
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MetodoDiDecripatazioneAsync(ByVal DaDecriptare As String)
            Me.MetodoDiDecripatazioneAsync(DaDecriptare, Nothing)
        End Sub

        Public Overloads Sub MetodoDiDecripatazioneAsync(ByVal DaDecriptare As String, ByVal userState As Object)
            If (Me.MetodoDiDecripatazioneOperationCompleted Is Nothing) Then
                Me.MetodoDiDecripatazioneOperationCompleted = AddressOf Me.OnMetodoDiDecripatazioneOperationCompleted
            End If
            Me.InvokeAsync("MetodoDiDecripatazione", New Object() {DaDecriptare}, Me.MetodoDiDecripatazioneOperationCompleted, userState)
        End Sub

        Private Sub OnMetodoDiDecripatazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.MetodoDiDecripatazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MetodoDiDecripatazioneCompleted(Me, New MetodoDiDecripatazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Operation with no return value taking a single string; completion without a fault is the
        ''' only confirmation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/MandaEmailAttivazioneTrial", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub MandaEmailAttivazioneTrial(ByVal codiceAttivazione As String)
            Me.Invoke("MandaEmailAttivazioneTrial", New Object() {codiceAttivazione})
        End Sub

        Public Overloads Sub MandaEmailAttivazioneTrialAsync(ByVal codiceAttivazione As String)
            Me.MandaEmailAttivazioneTrialAsync(codiceAttivazione, Nothing)
        End Sub

        ''' <summary>
        ''' userState is echoed back in the plain AsyncCompletedEventArgs raised by this operation's
        ''' handler.
        ''' </summary>
        Public Overloads Sub MandaEmailAttivazioneTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.MandaEmailAttivazioneTrialOperationCompleted Is Nothing) Then
                Me.MandaEmailAttivazioneTrialOperationCompleted = AddressOf Me.OnMandaEmailAttivazioneTrialOperationCompleted
            End If
            Me.InvokeAsync("MandaEmailAttivazioneTrial", New Object() {codiceAttivazione}, Me.MandaEmailAttivazioneTrialOperationCompleted, userState)
        End Sub

        Private Sub OnMandaEmailAttivazioneTrialOperationCompleted(ByVal arg As Object)
            If (Not (Me.MandaEmailAttivazioneTrialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MandaEmailAttivazioneTrialCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Declared as Object, so the response value is deserialized as untyped content rather than
        ''' a fixed type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CreaCodiceAttivazioneAnnualeDaCodiceAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function CreaCodiceAttivazioneAnnualeDaCodiceAttivazione(ByVal codiceAttivazione As String) As Object
            Dim results() As Object = Me.Invoke("CreaCodiceAttivazioneAnnualeDaCodiceAttivazione", New Object() {codiceAttivazione})
            ' Returned without a cast: the runtime type depends on what the serializer found, for
            ' example a String when the response marks the value as xsd:string, otherwise XML node
            ' objects, so callers must check the type before using it.
            Return results(0)
        End Function

        Public Overloads Sub CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneAsync(ByVal codiceAttivazione As String)
            Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneAsync(codiceAttivazione, Nothing)
        End Sub

        Public Overloads Sub CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted Is Nothing) Then
                Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted = AddressOf Me.OnCreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted
            End If
            Me.InvokeAsync("CreaCodiceAttivazioneAnnualeDaCodiceAttivazione", New Object() {codiceAttivazione}, Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted, userState)
        End Sub

        Private Sub OnCreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompleted(Me, New CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' No return value; as with the other Subs, failure shows up only as an exception from
        ''' Invoke or as Error in the completed event.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/MandaEmailRinnovoAnnuale", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Sub MandaEmailRinnovoAnnuale(ByVal codiceAttivazione As String)
            Me.Invoke("MandaEmailRinnovoAnnuale", New Object() {codiceAttivazione})
        End Sub

        Public Overloads Sub MandaEmailRinnovoAnnualeAsync(ByVal codiceAttivazione As String)
            Me.MandaEmailRinnovoAnnualeAsync(codiceAttivazione, Nothing)
        End Sub

        ''' <summary>
        ''' Single-argument asynchronous start; the argument array is captured now and the callback
        ''' is created only on first use.
        ''' </summary>
        Public Overloads Sub MandaEmailRinnovoAnnualeAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            If (Me.MandaEmailRinnovoAnnualeOperationCompleted Is Nothing) Then
                Me.MandaEmailRinnovoAnnualeOperationCompleted = AddressOf Me.OnMandaEmailRinnovoAnnualeOperationCompleted
            End If
            Me.InvokeAsync("MandaEmailRinnovoAnnuale", New Object() {codiceAttivazione}, Me.MandaEmailRinnovoAnnualeOperationCompleted, userState)
        End Sub

        Private Sub OnMandaEmailRinnovoAnnualeOperationCompleted(ByVal arg As Object)
            If (Not (Me.MandaEmailRinnovoAnnualeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MandaEmailRinnovoAnnualeCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The byte array travels as base64 text inside the response element and is decoded before
        ''' Invoke returns; every 3 bytes become 4 characters, so a 300000-byte result is 400000
        ''' characters on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/PrendiFatturaDalDB", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function PrendiFatturaDalDB(ByVal NumeroFattura As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("PrendiFatturaDalDB", New Object() {NumeroFattura})
            ' CType yields Nothing when the response carries no content, so callers should test
            ' for Nothing before writing or reading the bytes.
            Return CType(results(0), Byte())
        End Function

        Public Overloads Sub PrendiFatturaDalDBAsync(ByVal NumeroFattura As String)
            Me.PrendiFatturaDalDBAsync(NumeroFattura, Nothing)
        End Sub

        ''' <summary>
        ''' NumeroFattura is a string, sent unchanged; any formatting the service expects must be
        ''' applied by the caller.
        ''' </summary>
        Public Overloads Sub PrendiFatturaDalDBAsync(ByVal NumeroFattura As String, ByVal userState As Object)
            If (Me.PrendiFatturaDalDBOperationCompleted Is Nothing) Then
                Me.PrendiFatturaDalDBOperationCompleted = AddressOf Me.OnPrendiFatturaDalDBOperationCompleted
            End If
            Me.InvokeAsync("PrendiFatturaDalDB", New Object() {NumeroFattura}, Me.PrendiFatturaDalDBOperationCompleted, userState)
        End Sub

        Private Sub OnPrendiFatturaDalDBOperationCompleted(ByVal arg As Object)
            If (Not (Me.PrendiFatturaDalDBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PrendiFatturaDalDBCompleted(Me, New PrendiFatturaDalDBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' One string argument named anno, sent unchanged; the result is a DataSet shaped entirely
        ''' by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/TutteLeFatturePRINORO", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function TutteLeFatturePRINORO(ByVal anno As String) As System.Data.DataSet
            ' Blocks like every other synchronous method here and returns the DataSet at index 0,
            ' or Nothing if none came back.
            Dim results() As Object = Me.Invoke("TutteLeFatturePRINORO", New Object() {anno})
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Delegates with Nothing as userState.
        ''' </summary>
        Public Overloads Sub TutteLeFatturePRINOROAsync(ByVal anno As String)
            Me.TutteLeFatturePRINOROAsync(anno, Nothing)
        End Sub

        ''' <summary>
        ''' Uses its own cached delegate field, so its completion never mixes with other operations'
        ''' handlers.
        ''' </summary>
        Public Overloads Sub TutteLeFatturePRINOROAsync(ByVal anno As String, ByVal userState As Object)
            If (Me.TutteLeFatturePRINOROOperationCompleted Is Nothing) Then
                Me.TutteLeFatturePRINOROOperationCompleted = AddressOf Me.OnTutteLeFatturePRINOROOperationCompleted
            End If
            ' The request starts in the background and this method returns immediately; the
            ' outcome is reported only through the delegate stored above.
            Me.InvokeAsync("TutteLeFatturePRINORO", New Object() {anno}, Me.TutteLeFatturePRINOROOperationCompleted, userState)
        End Sub

    End Class

End Namespace
