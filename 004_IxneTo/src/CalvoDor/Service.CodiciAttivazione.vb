' Client-side SOAP operations for inserting activation codes on a remote web service, each offered
' as a blocking call and as an event-based asynchronous call. The blocking methods pass their
' arguments, in declaration order, to Invoke, which sends them as a document/literal wrapped
' request and waits for the reply. The asynchronous overloads call InvokeAsync with a completion
' delegate that is kept in a field and reused. When the call finishes, that delegate raises a
' completed event that carries only the error, the cancellation flag and the user state, because
' these operations return no value.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CalvoDor
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The action URI and the request and response namespaces have to match what the service
        ''' expects, or the request will not be routed to this operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/InserisciCodiceAttivazioneConImpostazioneGiorniTrial", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InserisciCodiceAttivazioneConImpostazioneGiorniTrial(ByVal codiceAttivazione As String, ByVal ScadenzaTrial As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
            ' Invoke pairs the array items with the method parameters by position, so the array
            ' order must follow the parameter list exactly.
            Me.Invoke("InserisciCodiceAttivazioneConImpostazioneGiorniTrial", New Object() {codiceAttivazione, ScadenzaTrial, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum})
        End Sub
        
        Public Overloads Sub InserisciCodiceAttivazioneConImpostazioneGiorniTrialAsync(ByVal codiceAttivazione As String, ByVal ScadenzaTrial As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
            ' Passes Nothing as the user state, so callers cannot tell overlapping calls apart
            ' when the completed event fires.
            Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialAsync(codiceAttivazione, ScadenzaTrial, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum, Nothing)
        End Sub
        
        Public Overloads Sub InserisciCodiceAttivazioneConImpostazioneGiorniTrialAsync(ByVal codiceAttivazione As String, ByVal ScadenzaTrial As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call and reused by every later
            ' call.
            If (Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted Is Nothing) Then
                Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted = AddressOf Me.OnInserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted
            End If
            Me.InvokeAsync("InserisciCodiceAttivazioneConImpostazioneGiorniTrial", New Object() {codiceAttivazione, ScadenzaTrial, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum}, Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted, userState)
        End Sub
        
        Private Sub OnInserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing delegate, so no event arguments are built when nothing is
            ' subscribed.
            If (Not (Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompletedEvent) Is Nothing) Then
                ' The InvokeCompletedEventArgs results are not read, because the operation has no
                ' return value.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/InserisciCodiceAttivazione", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InserisciCodiceAttivazione(ByVal codiceAttivazione As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
            ' Uses the same positional mapping as the trial variant, minus the trial expiry value.
            Me.Invoke("InserisciCodiceAttivazione", New Object() {codiceAttivazione, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum})
        End Sub
        
        Public Overloads Sub InserisciCodiceAttivazioneAsync(ByVal codiceAttivazione As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
            ' Forwards Nothing as the user state to the overload that takes one.
            Me.InserisciCodiceAttivazioneAsync(codiceAttivazione, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum, Nothing)
        End Sub
        
    End Class
    
End Namespace
