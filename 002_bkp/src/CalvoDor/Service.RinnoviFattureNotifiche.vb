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
        ''' The SOAP action and the request and response namespaces must match the service
        ''' description exactly, or the server will not dispatch the call. In the Wrapped, Literal
        ''' style each parameter name becomes an XML element name. Renaming codiceAttivazione here
        ''' would change the message, and the server would no longer bind the value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CreaCodiceAttivazioneAnnualeDaCodiceAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreaCodiceAttivazioneAnnualeDaCodiceAttivazione(ByVal codiceAttivazione As String) As Object
            ' Invoke looks up this method's SOAP metadata by the name passed, so the string must
            ' stay equal to the method name. The call blocks until the reply arrives. It throws a
            ' SoapException for a server fault and a WebException for a transport failure.
            Dim results() As Object = Me.Invoke("CreaCodiceAttivazioneAnnualeDaCodiceAttivazione", New Object() {codiceAttivazione})
            ' The return type is declared as Object, so the runtime type depends on how the reply
            ' element is typed. Callers must test the type rather than assume a string.
            Return CType(results(0),Object)
        End Function
        
        ''' <summary>
        ''' Forwards to the two-argument overload with userState set to Nothing. The Completed
        ''' handler then sees UserState as Nothing and cannot use it to tell apart several calls
        ''' started this way.
        ''' </summary>
        Public Overloads Sub CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneAsync(ByVal codiceAttivazione As String)
            Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneAsync(codiceAttivazione, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns before the server answers. The value that the synchronous method would return,
        ''' an Object with an open runtime type, reaches the caller only through the
        ''' CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompleted event.
        ''' </summary>
        Public Overloads Sub CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' The callback delegate is created on first use and reused by every later call on this
            ' instance.
            If (Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted Is Nothing) Then
                ' AddressOf Me binds the callback to this client instance. Each completion is
                ' therefore routed back to the private handler of the same object that started the
                ' call.
                Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted = AddressOf Me.OnCreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted
            End If
            ' InvokeAsync returns at once. The completion callback runs on the synchronization
            ' context captured here, so a call started on the Windows Forms UI thread raises its
            ' Completed event on that same thread. A userState that is not Nothing must differ
            ' from the userState of every call still pending on this instance, or InvokeAsync
            ' throws. CancelAsync takes that same object to cancel this call.
            Me.InvokeAsync("CreaCodiceAttivazioneAnnualeDaCodiceAttivazione", New Object() {codiceAttivazione}, Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Connects the base class callback to the public event. It unpacks the
        ''' InvokeCompletedEventArgs and packs its Results, Error, Cancelled and UserState again
        ''' into the argument type of this operation.
        ''' </summary>
        Private Sub OnCreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result of the asynchronous call is discarded without a
            ' trace, and so is any error. Attach the Completed handler before calling the Async
            ' method if failures matter.
            If (Not (Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompletedEvent) Is Nothing) Then
                ' The cast always holds, since InvokeAsync hands its callback an
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the return value only when Error is Nothing and Cancelled is
                ' False. Handlers should check those two first.
                RaiseEvent CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompleted(Me, New CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the same codiceAttivazione element as
        ''' CreaCodiceAttivazioneAnnualeDaCodiceAttivazione but declares no return value, so the
        ''' client reads nothing from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/MandaEmailRinnovoAnnuale", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub MandaEmailRinnovoAnnuale(ByVal codiceAttivazione As String)
            ' The call returns only after the server has answered. Any failure surfaces here as an
            ' exception, not as a return value.
            Me.Invoke("MandaEmailRinnovoAnnuale", New Object() {codiceAttivazione})
        End Sub
        
        ''' <summary>
        ''' Delegates to the two-argument overload. Make any change to how the call starts in that
        ''' overload so both entry points stay alike.
        ''' </summary>
        Public Overloads Sub MandaEmailRinnovoAnnualeAsync(ByVal codiceAttivazione As String)
            Me.MandaEmailRinnovoAnnualeAsync(codiceAttivazione, Nothing)
        End Sub
        
        Public Overloads Sub MandaEmailRinnovoAnnualeAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
            ' The lazily created delegate is shared by every pending MandaEmailRinnovoAnnuale
            ' call. Completions can be told apart only by the userState each one carried.
            If (Me.MandaEmailRinnovoAnnualeOperationCompleted Is Nothing) Then
                Me.MandaEmailRinnovoAnnualeOperationCompleted = AddressOf Me.OnMandaEmailRinnovoAnnualeOperationCompleted
            End If
            ' The object array is matched by position to the parameters of the method named in the
            ' first argument. Here that is just codiceAttivazione.
            Me.InvokeAsync("MandaEmailRinnovoAnnuale", New Object() {codiceAttivazione}, Me.MandaEmailRinnovoAnnualeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the email request finishes, whether it succeeded, failed or was cancelled.
        ''' With no result to inspect, only Error and Cancelled tell these cases apart.
        ''' </summary>
        Private Sub OnMandaEmailRinnovoAnnualeOperationCompleted(ByVal arg As Object)
            ' MandaEmailRinnovoAnnualeCompletedEvent is the delegate field that Visual Basic keeps
            ' behind the event. Is binds tighter than Not, so the test reads Not (field Is
            ' Nothing) and is true when at least one handler is attached.
            If (Not (Me.MandaEmailRinnovoAnnualeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation returns nothing, so the plain AsyncCompletedEventArgs carries only
                ' the error, the cancel state and userState.
                RaiseEvent MandaEmailRinnovoAnnualeCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The XmlElementAttribute on the return type maps the base64Binary reply element straight
        ''' to a Byte array. Base64 turns every 3 bytes into 4 characters, so a 300000-byte invoice
        ''' travels as 400000 characters in the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/PrendiFatturaDalDB", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PrendiFatturaDalDB(ByVal NumeroFattura As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Invoke returns the return value first, followed by any out values. This operation
            ' has none, so index 0 holds the decoded bytes.
            Dim results() As Object = Me.Invoke("PrendiFatturaDalDB", New Object() {NumeroFattura})
            ' If results(0) is Nothing, the cast gives Nothing rather than throwing. Callers must
            ' treat a Nothing result as a missing invoice.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub PrendiFatturaDalDBAsync(ByVal NumeroFattura As String)
            Me.PrendiFatturaDalDBAsync(NumeroFattura, Nothing)
        End Sub
        
        ''' <summary>
        ''' NumeroFattura is sent under the element name of the synchronous method's parameter,
        ''' because InvokeAsync looks up that method's metadata by the name it is given.
        ''' </summary>
        Public Overloads Sub PrendiFatturaDalDBAsync(ByVal NumeroFattura As String, ByVal userState As Object)
            If (Me.PrendiFatturaDalDBOperationCompleted Is Nothing) Then
                Me.PrendiFatturaDalDBOperationCompleted = AddressOf Me.OnPrendiFatturaDalDBOperationCompleted
            End If
            Me.InvokeAsync("PrendiFatturaDalDB", New Object() {NumeroFattura}, Me.PrendiFatturaDalDBOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the captured synchronization context once the download ends. It does nothing
        ''' when no handler is attached to PrendiFatturaDalDBCompleted.
        ''' </summary>
        Private Sub OnPrendiFatturaDalDBOperationCompleted(ByVal arg As Object)
            If (Not (Me.PrendiFatturaDalDBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive the whole Results array. The downloaded bytes sit at
                ' its first position, just as in the synchronous method.
                RaiseEvent PrendiFatturaDalDBCompleted(Me, New PrendiFatturaDalDBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The year is sent as text. This client neither checks nor converts it, so whatever string
        ''' the caller passes reaches the server unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/TutteLeFatturePRINORO", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TutteLeFatturePRINORO(ByVal anno As String) As System.Data.DataSet
            ' A single return value means results has exactly one element, which the cast below
            ' reads.
            Dim results() As Object = Me.Invoke("TutteLeFatturePRINORO", New Object() {anno})
            ' The DataSet is rebuilt from the schema and data carried in the reply. Its tables and
            ' columns are whatever the server sends.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub TutteLeFatturePRINOROAsync(ByVal anno As String)
            Me.TutteLeFatturePRINOROAsync(anno, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps the caller's thread free while the reply is read and the DataSet is built. The
        ''' DataSet is then delivered through TutteLeFatturePRINOROCompleted.
        ''' </summary>
        Public Overloads Sub TutteLeFatturePRINOROAsync(ByVal anno As String, ByVal userState As Object)
            If (Me.TutteLeFatturePRINOROOperationCompleted Is Nothing) Then
                Me.TutteLeFatturePRINOROOperationCompleted = AddressOf Me.OnTutteLeFatturePRINOROOperationCompleted
            End If
            Me.InvokeAsync("TutteLeFatturePRINORO", New Object() {anno}, Me.TutteLeFatturePRINOROOperationCompleted, userState)
        End Sub
        
        Private Sub OnTutteLeFatturePRINOROOperationCompleted(ByVal arg As Object)
            If (Not (Me.TutteLeFatturePRINOROCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' TutteLeFatturePRINOROCompletedEventArgs is given the raw Results array. The
                ' DataSet sits at index 0, as in the synchronous method.
                RaiseEvent TutteLeFatturePRINOROCompleted(Me, New TutteLeFatturePRINOROCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute on the parameter makes buffer go out as a base64Binary element named
        ''' buffer. The whole array is encoded into the request body before it is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/SalvaFatturaNelDB", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SalvaFatturaNelDB(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal buffer As Byte())
            ' The method returns no value. It returns normally only after the server accepted the
            ' request, and any fault is thrown.
            Me.Invoke("SalvaFatturaNelDB", New Object() {buffer})
        End Sub
        
        ''' <summary>
        ''' The async overloads declare buffer without the XmlElementAttribute. Encoding still
        ''' follows SalvaFatturaNelDB, because InvokeAsync takes its metadata from the method named
        ''' in its first argument.
        ''' </summary>
        Public Overloads Sub SalvaFatturaNelDBAsync(ByVal buffer() As Byte)
            Me.SalvaFatturaNelDBAsync(buffer, Nothing)
        End Sub
        
        Public Overloads Sub SalvaFatturaNelDBAsync(ByVal buffer() As Byte, ByVal userState As Object)
            If (Me.SalvaFatturaNelDBOperationCompleted Is Nothing) Then
                Me.SalvaFatturaNelDBOperationCompleted = AddressOf Me.OnSalvaFatturaNelDBOperationCompleted
            End If
            ' The buffer is sent under the same element name and the same base64 rule as the
            ' synchronous upload.
            Me.InvokeAsync("SalvaFatturaNelDB", New Object() {buffer}, Me.SalvaFatturaNelDBOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Saving returns no value. A handler can recognise success only as Error being Nothing and
        ''' Cancelled being False.
        ''' </summary>
        Private Sub OnSalvaFatturaNelDBOperationCompleted(ByVal arg As Object)
            If (Not (Me.SalvaFatturaNelDBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SalvaFatturaNelDBCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation has no return value. A deletion that the server rejects surfaces only as
        ''' an exception thrown from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CancellaFatturaDalDB", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CancellaFatturaDalDB(ByVal IDFattura As String)
            ' Deletion is keyed by IDFattura, while PrendiFatturaDalDB takes NumeroFattura.
            ' Nothing in this class shows that the two values are the same.
            Me.Invoke("CancellaFatturaDalDB", New Object() {IDFattura})
        End Sub
        
        Public Overloads Sub CancellaFatturaDalDBAsync(ByVal IDFattura As String)
            Me.CancellaFatturaDalDBAsync(IDFattura, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the deletion without waiting. A failure then appears only in the Error of the
        ''' CancellaFatturaDalDBCompleted arguments.
        ''' </summary>
        Public Overloads Sub CancellaFatturaDalDBAsync(ByVal IDFattura As String, ByVal userState As Object)
            If (Me.CancellaFatturaDalDBOperationCompleted Is Nothing) Then
                Me.CancellaFatturaDalDBOperationCompleted = AddressOf Me.OnCancellaFatturaDalDBOperationCompleted
            End If
            Me.InvokeAsync("CancellaFatturaDalDB", New Object() {IDFattura}, Me.CancellaFatturaDalDBOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancellaFatturaDalDBOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancellaFatturaDalDBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' AsyncCompletedEventArgs is used because there is no result to pass on.
                RaiseEvent CancellaFatturaDalDBCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two inputs and returns a TipoAttivazione. Their order in the array below must
        ''' follow the signature, because values are matched by position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControlloAcquistoSenzaRinnoviAnnuali", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ControlloAcquistoSenzaRinnoviAnnuali(ByVal codiceAttivazione As String, ByVal idSoftware As String) As TipoAttivazione
            ' Swapping the two array entries would send codiceAttivazione inside the idSoftware
            ' element and idSoftware inside the codiceAttivazione element.
            Dim results() As Object = Me.Invoke("ControlloAcquistoSenzaRinnoviAnnuali", New Object() {codiceAttivazione, idSoftware})
            ' The TipoAttivazione returned here has the same type that CambioTipoAttivazione
            ' accepts, so a caller can read the current value and send a changed one back.
            Return CType(results(0),TipoAttivazione)
        End Function
        
        Public Overloads Sub ControlloAcquistoSenzaRinnoviAnnualiAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String)
            Me.ControlloAcquistoSenzaRinnoviAnnualiAsync(codiceAttivazione, idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub ControlloAcquistoSenzaRinnoviAnnualiAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal userState As Object)
            If (Me.ControlloAcquistoSenzaRinnoviAnnualiOperationCompleted Is Nothing) Then
                Me.ControlloAcquistoSenzaRinnoviAnnualiOperationCompleted = AddressOf Me.OnControlloAcquistoSenzaRinnoviAnnualiOperationCompleted
            End If
            ' The array order must match the synchronous signature: codiceAttivazione first, then
            ' idSoftware.
            Me.InvokeAsync("ControlloAcquistoSenzaRinnoviAnnuali", New Object() {codiceAttivazione, idSoftware}, Me.ControlloAcquistoSenzaRinnoviAnnualiOperationCompleted, userState)
        End Sub
        
        Private Sub OnControlloAcquistoSenzaRinnoviAnnualiOperationCompleted(ByVal arg As Object)
            If (Not (Me.ControlloAcquistoSenzaRinnoviAnnualiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' ControlloAcquistoSenzaRinnoviAnnualiCompletedEventArgs receives the Results
                ' array, whose first element holds the TipoAttivazione value.
                RaiseEvent ControlloAcquistoSenzaRinnoviAnnualiCompleted(Me, New ControlloAcquistoSenzaRinnoviAnnualiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends three elements and returns nothing, so success shows only as the call returning
        ''' without an exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CambioTipoAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CambioTipoAttivazione(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal tipoAttivazioneCambio As TipoAttivazione)
            ' tipoAttivazioneCambio is serialized under the same schema as the value returned by
            ' ControlloAcquistoSenzaRinnoviAnnuali. Both sides must agree on its possible values.
            Me.Invoke("CambioTipoAttivazione", New Object() {codiceAttivazione, idSoftware, tipoAttivazioneCambio})
        End Sub
        
        Public Overloads Sub CambioTipoAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal tipoAttivazioneCambio As TipoAttivazione)
            Me.CambioTipoAttivazioneAsync(codiceAttivazione, idSoftware, tipoAttivazioneCambio, Nothing)
        End Sub
        
        Public Overloads Sub CambioTipoAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal tipoAttivazioneCambio As TipoAttivazione, ByVal userState As Object)
            If (Me.CambioTipoAttivazioneOperationCompleted Is Nothing) Then
                Me.CambioTipoAttivazioneOperationCompleted = AddressOf Me.OnCambioTipoAttivazioneOperationCompleted
            End If
            ' The three values go in signature order: codiceAttivazione, idSoftware,
            ' tipoAttivazioneCambio. Reordering them would put each value into another parameter's
            ' element.
            Me.InvokeAsync("CambioTipoAttivazione", New Object() {codiceAttivazione, idSoftware, tipoAttivazioneCambio}, Me.CambioTipoAttivazioneOperationCompleted, userState)
        End Sub
        
        Private Sub OnCambioTipoAttivazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.CambioTipoAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Like the other operations that return nothing, the handler learns only whether
                ' an error or a cancellation occurred.
                RaiseEvent CambioTipoAttivazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no input. The request wrapper element goes out empty, and the reply carries only
        ''' the date.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/DatadiSistema", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DatadiSistema() As Date
            ' New Object(-1) {} declares an upper bound of -1, which gives a zero-length array.
            ' Invoke needs an array even when the operation takes no parameters.
            Dim results() As Object = Me.Invoke("DatadiSistema", New Object(-1) {})
            ' The date comes from the server, so it does not follow changes made to the local PC
            ' clock.
            Return CType(results(0),Date)
        End Function
        
        ''' <summary>
        ''' The parameterless overload can supply only userState, and it passes Nothing.
        ''' </summary>
        Public Overloads Sub DatadiSistemaAsync()
            Me.DatadiSistemaAsync(Nothing)
        End Sub
        
        Public Overloads Sub DatadiSistemaAsync(ByVal userState As Object)
            If (Me.DatadiSistemaOperationCompleted Is Nothing) Then
                Me.DatadiSistemaOperationCompleted = AddressOf Me.OnDatadiSistemaOperationCompleted
            End If
            ' Uses the same zero-length parameter array as the synchronous call, because the
            ' operation declares no parameters.
            Me.InvokeAsync("DatadiSistema", New Object(-1) {}, Me.DatadiSistemaOperationCompleted, userState)
        End Sub
        
        Private Sub OnDatadiSistemaOperationCompleted(ByVal arg As Object)
            If (Not (Me.DatadiSistemaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' DatadiSistemaCompletedEventArgs wraps the Results array, whose first element is
                ' the server's date.
                RaiseEvent DatadiSistemaCompleted(Me, New DatadiSistemaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The whole message string becomes the content of a single message element. Nothing is
        ''' returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/scriviLog", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub scriviLog(ByVal message As String)
            ' This synchronous log write blocks the caller until the server answers. It throws if
            ' the server cannot be reached. scriviLogAsync moves both the wait and the error to
            ' the Completed event.
            Me.Invoke("scriviLog", New Object() {message})
        End Sub
        
        Public Overloads Sub scriviLogAsync(ByVal message As String)
            Me.scriviLogAsync(message, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lets a log line be sent without waiting. With no handler attached to scriviLogCompleted,
        ''' a failed write is never reported to the caller.
        ''' </summary>
        Public Overloads Sub scriviLogAsync(ByVal message As String, ByVal userState As Object)
            If (Me.scriviLogOperationCompleted Is Nothing) Then
                Me.scriviLogOperationCompleted = AddressOf Me.OnscriviLogOperationCompleted
            End If
            Me.InvokeAsync("scriviLog", New Object() {message}, Me.scriviLogOperationCompleted, userState)
        End Sub
        
        Private Sub OnscriviLogOperationCompleted(ByVal arg As Object)
            If (Not (Me.scriviLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments hold only Error, Cancelled and UserState, since the log operation
                ' returns nothing.
                RaiseEvent scriviLogCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same shape as scriviLog but its own SOAP action and wrapper name. Moving a call
        ''' between the two changes only which operation the server runs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/scriviLogAccessiSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub scriviLogAccessiSoftware(ByVal message As String)
            ' The message is sent as is. This client applies no length check and no formatting
            ' before Invoke.
            Me.Invoke("scriviLogAccessiSoftware", New Object() {message})
        End Sub
        
        Public Overloads Sub scriviLogAccessiSoftwareAsync(ByVal message As String)
            Me.scriviLogAccessiSoftwareAsync(message, Nothing)
        End Sub
        
        Public Overloads Sub scriviLogAccessiSoftwareAsync(ByVal message As String, ByVal userState As Object)
            If (Me.scriviLogAccessiSoftwareOperationCompleted Is Nothing) Then
                Me.scriviLogAccessiSoftwareOperationCompleted = AddressOf Me.OnscriviLogAccessiSoftwareOperationCompleted
            End If
            ' Uses the same single-element array as the synchronous form. Completion is reported
            ' through scriviLogAccessiSoftwareCompleted.
            Me.InvokeAsync("scriviLogAccessiSoftware", New Object() {message}, Me.scriviLogAccessiSoftwareOperationCompleted, userState)
        End Sub
        
        Private Sub OnscriviLogAccessiSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.scriviLogAccessiSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent scriviLogAccessiSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes recipient, subject and body as three strings and returns an Object, in the same
        ''' way as CreaCodiceAttivazioneAnnualeDaCodiceAttivazione.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InviaMailPRINORO", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaMailPRINORO(ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String) As Object
            ' The recipient, subject and body are sent as separate named elements. The Object
            ' result has the same open runtime type as
            ' CreaCodiceAttivazioneAnnualeDaCodiceAttivazione.
            Dim results() As Object = Me.Invoke("InviaMailPRINORO", New Object() {MailDestinatario, oggettoMail, TestoMail})
            ' CType to Object changes nothing. The caller gets results(0) with whatever runtime
            ' type deserialization produced, or Nothing.
            Return CType(results(0),Object)
        End Function
        
        Public Overloads Sub InviaMailPRINOROAsync(ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String)
            Me.InviaMailPRINOROAsync(MailDestinatario, oggettoMail, TestoMail, Nothing)
        End Sub
        
        Public Overloads Sub InviaMailPRINOROAsync(ByVal MailDestinatario As String, ByVal oggettoMail As String, ByVal TestoMail As String, ByVal userState As Object)
            If (Me.InviaMailPRINOROOperationCompleted Is Nothing) Then
                Me.InviaMailPRINOROOperationCompleted = AddressOf Me.OnInviaMailPRINOROOperationCompleted
            End If
            ' Values are matched by position. Swapping oggettoMail and TestoMail here would send
            ' the subject text as the body and the body as the subject.
            Me.InvokeAsync("InviaMailPRINORO", New Object() {MailDestinatario, oggettoMail, TestoMail}, Me.InviaMailPRINOROOperationCompleted, userState)
        End Sub
        
        Private Sub OnInviaMailPRINOROOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaMailPRINOROCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' InviaMailPRINOROCompletedEventArgs receives the full Results array, whose first
                ' element is the Object returned by the operation.
                RaiseEvent InviaMailPRINOROCompleted(Me, New InviaMailPRINOROCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' NotificheAdmin and its language variants share one signature and differ only in
        ''' operation name. The caller picks the language by choosing the method, and no fallback
        ''' from one language to another happens here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/NotificheAdmin", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotificheAdmin(ByVal idSoftware As String) As System.Data.DataSet
            ' results(0) is the DataSet the server built for the given idSoftware. Each language
            ' variant repeats the same cast.
            Dim results() As Object = Me.Invoke("NotificheAdmin", New Object() {idSoftware})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub NotificheAdminAsync(ByVal idSoftware As String)
            Me.NotificheAdminAsync(idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub NotificheAdminAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.NotificheAdminOperationCompleted Is Nothing) Then
                Me.NotificheAdminOperationCompleted = AddressOf Me.OnNotificheAdminOperationCompleted
            End If
            ' Same lazy delegate and single-parameter array as the synchronous call. The DataSet
            ' arrives through NotificheAdminCompleted.
            Me.InvokeAsync("NotificheAdmin", New Object() {idSoftware}, Me.NotificheAdminOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotificheAdminOperationCompleted(ByVal arg As Object)
            If (Not (Me.NotificheAdminCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' NotificheAdminCompletedEventArgs gets the Results array, with the DataSet at
                ' index 0.
                RaiseEvent NotificheAdminCompleted(Me, New NotificheAdminCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as NotificheAdmin, but the NotificheAdminInglese action selects a
        ''' different server operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/NotificheAdminInglese", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotificheAdminInglese(ByVal idSoftware As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("NotificheAdminInglese", New Object() {idSoftware})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub NotificheAdminIngleseAsync(ByVal idSoftware As String)
            Me.NotificheAdminIngleseAsync(idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub NotificheAdminIngleseAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.NotificheAdminIngleseOperationCompleted Is Nothing) Then
                Me.NotificheAdminIngleseOperationCompleted = AddressOf Me.OnNotificheAdminIngleseOperationCompleted
            End If
            ' Each language variant has its own completion delegate and event, so a handler on
            ' NotificheAdminCompleted does not see these results.
            Me.InvokeAsync("NotificheAdminInglese", New Object() {idSoftware}, Me.NotificheAdminIngleseOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotificheAdminIngleseOperationCompleted(ByVal arg As Object)
            If (Not (Me.NotificheAdminIngleseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NotificheAdminIngleseCompleted(Me, New NotificheAdminIngleseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as NotificheAdmin, sent under the NotificheAdminSpagnolo action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/NotificheAdminSpagnolo", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotificheAdminSpagnolo(ByVal idSoftware As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("NotificheAdminSpagnolo", New Object() {idSoftware})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub NotificheAdminSpagnoloAsync(ByVal idSoftware As String)
            Me.NotificheAdminSpagnoloAsync(idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub NotificheAdminSpagnoloAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.NotificheAdminSpagnoloOperationCompleted Is Nothing) Then
                Me.NotificheAdminSpagnoloOperationCompleted = AddressOf Me.OnNotificheAdminSpagnoloOperationCompleted
            End If
            ' Completion is reported only through NotificheAdminSpagnoloCompleted, separate from
            ' the other language variants.
            Me.InvokeAsync("NotificheAdminSpagnolo", New Object() {idSoftware}, Me.NotificheAdminSpagnoloOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotificheAdminSpagnoloOperationCompleted(ByVal arg As Object)
            If (Not (Me.NotificheAdminSpagnoloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NotificheAdminSpagnoloCompleted(Me, New NotificheAdminSpagnoloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as NotificheAdmin, sent under the NotificheAdminFrancese action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/NotificheAdminFrancese", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotificheAdminFrancese(ByVal idSoftware As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("NotificheAdminFrancese", New Object() {idSoftware})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub NotificheAdminFranceseAsync(ByVal idSoftware As String)
            Me.NotificheAdminFranceseAsync(idSoftware, Nothing)
        End Sub
        
        Public Overloads Sub NotificheAdminFranceseAsync(ByVal idSoftware As String, ByVal userState As Object)
            If (Me.NotificheAdminFranceseOperationCompleted Is Nothing) Then
                Me.NotificheAdminFranceseOperationCompleted = AddressOf Me.OnNotificheAdminFranceseOperationCompleted
            End If
            ' Completion is reported only through NotificheAdminFranceseCompleted.
            Me.InvokeAsync("NotificheAdminFrancese", New Object() {idSoftware}, Me.NotificheAdminFranceseOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotificheAdminFranceseOperationCompleted(ByVal arg As Object)
            If (Not (Me.NotificheAdminFranceseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NotificheAdminFranceseCompleted(Me, New NotificheAdminFranceseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as NotificheAdmin, sent under the NotificheAdminTedesco action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/NotificheAdminTedesco", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NotificheAdminTedesco(ByVal idSoftware As String) As System.Data.DataSet
            ' Blocks until the DataSet for idSoftware arrives, and throws on a server fault or a
            ' transport failure like the other variants.
            Dim results() As Object = Me.Invoke("NotificheAdminTedesco", New Object() {idSoftware})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
    End Class
    
End Namespace
