' Wraps a remote SOAP web service in one client class so the rest of the program can call each
' remote operation either synchronously or asynchronously. Every synchronous method packs its
' arguments into an object array in declaration order and hands it to the base Invoke, which
' serializes a document/literal wrapped request, waits for the reply and returns its output
' values; element 0 is then cast to the declared return type. Each asynchronous pair funnels into
' one overload that lazily caches a SendOrPostCallback in a per-operation field and starts
' InvokeAsync. The reply later reaches a private handler that raises the matching Completed event.
' The endpoint URL is read from application settings at construction, and the shadowed Url and
' UseDefaultCredentials properties share one flag that decides whether default credentials stay on
' when the URL moves away from a localhost endpoint.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' SoapHttpClientProtocol supplies the HTTP transport, XML serialization, timeouts and asynchronous
''' bookkeeping; this class adds one group of members per remote operation plus the credential
''' handling around the URL. Each group has the same shape: a synchronous method carrying the SOAP
''' attribute, two Async overloads, a cached callback field, a private completion handler and a
''' public Completed event. The binding attribute names the ServiceSoap binding and its namespace,
''' and each action string below is that namespace followed by the operation name.
''' DebuggerStepThrough makes the debugger step over these members instead of into them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://prinoro.org/")>  _
Public Class Service
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' One SendOrPostCallback field exists per operation. Each stays Nothing until the first
    ''' asynchronous call of that operation creates it, and every later call reuses the same
    ''' delegate instance.
    ''' </summary>
    Private InserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InserisciCodiceAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InserisciSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    Private cancellaSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    Private LeggiUltimaVersioneSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    Private IncrementaInstallazioniOperationCompleted As System.Threading.SendOrPostCallback
    
    Private LeggiUltimoLinkDownloadSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    Private aggiornaNomeSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    Private aggiornaUltimaVersioneSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InserisciDatiClienteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ProcediAdAttivazioneDefinitivaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ProcediAdAttivazioneTrialOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ModificaPostazioniAbilitabiliAttiveOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ControlloAttivazioneDefinitivaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ControlloAttivazioneTrialOperationCompleted As System.Threading.SendOrPostCallback
    
    Private PostazioneAbilitateResidueOperationCompleted As System.Threading.SendOrPostCallback
    
    Private PostazioneAbilitateResidueTrialOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ControllaTutteLeAttivazioniOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DataSetTabellaSoftwareOperationCompleted As System.Threading.SendOrPostCallback
    
    Private InserisciCodiceAttivazioneAnnualeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ControllaAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ProcediAdCancellazioneDiUnAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ControlloDurataTrialInNumeroGiorniOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MetodoDiDecripatazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MandaEmailAttivazioneTrialOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MandaEmailRinnovoAnnualeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private PrendiFatturaDalDBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TutteLeFatturePRINOROOperationCompleted As System.Threading.SendOrPostCallback
    
    Private SalvaFatturaNelDBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CancellaFatturaDalDBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private ControlloAcquistoSenzaRinnoviAnnualiOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CambioTipoAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DatadiSistemaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private scriviLogOperationCompleted As System.Threading.SendOrPostCallback
    
    Private NotificheAdminOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Records whether the credential mode counts as the caller's choice. The Url setter switches
    ''' default credentials off only while this is False, so once a caller sets
    ''' UseDefaultCredentials, a later URL change never overrides it.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' The URL is assigned first because the credential decision below depends on it. The flag is
    ''' adjusted last, after any property write that would otherwise mark the choice as explicit.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' Pointing the client at another server is a settings change. The assignment goes through
        ' Me.Url, so it runs the shadowed setter rather than the base property.
        Me.Url = My.MySettings.Default.Updater___IxneTo_CalvoDor_Service
        ' A URL whose host is localhost and whose port is 1024 or higher counts as local. In that
        ' case the client sends default credentials.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' Writing through the shadowed property marks the choice as explicit. That is why the
            ' next line must come after it and put the flag back to False.
            Me.UseDefaultCredentials = true
            ' Leaving the flag False lets a later Url assignment to a non-local address switch
            ' default credentials back off on its own.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' For any other URL the current credential setting counts as explicit, so later Url
            ' changes leave UseDefaultCredentials alone.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows the base Url so that URL changes can adjust credentials. Shadowing is not
    ''' overriding: code holding this object through a SoapHttpClientProtocol or WebClientProtocol
    ''' reference reaches the base property directly and bypasses this logic.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' Default credentials are dropped only when all three hold: the current URL is local,
            ' the flag says they were switched on implicitly, and the new URL is not local.
            ' Example: starting on localhost port 8080 and assigning a remote host turns them off,
            ' while moving from localhost port 8080 to localhost port 9090 keeps them on. Because
            ' AndAlso short-circuits, the new value is parsed as a Uri only when the first two
            ' tests pass, so a malformed value throws only in that case, before the base URL
            ' changes.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes to MyBase so the explicit flag stays False. Going through
                ' Me.UseDefaultCredentials would mark the setting as the caller's choice.
                MyBase.UseDefaultCredentials = false
            End If
            ' The base URL is replaced only after the test, because the test needs the old value.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base property only to record that the caller set it. As with Url, a base-typed
    ''' reference bypasses this and leaves the flag unchanged.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' The flag is set even when the assigned value equals the current one, so any
            ' assignment from outside freezes the credential mode against later URL changes.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' Each Completed event is raised from its private handler when an asynchronous call ends,
    ''' whether it succeeded, failed or was cancelled. Operations that return nothing, like this
    ''' one, use plain AsyncCompletedEventArgs, so a handler learns the outcome only from Error and
    ''' Cancelled.
    ''' </summary>
    Public Event InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompleted As InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompletedEventHandler
    
    Public Event InserisciCodiceAttivazioneCompleted As InserisciCodiceAttivazioneCompletedEventHandler
    
    Public Event InserisciSoftwareCompleted As InserisciSoftwareCompletedEventHandler
    
    Public Event cancellaSoftwareCompleted As cancellaSoftwareCompletedEventHandler
    
    ''' <summary>
    ''' Value-returning operations such as this one have their own delegate type, whose arguments
    ''' object is built from the reply's Results array instead of plain AsyncCompletedEventArgs.
    ''' </summary>
    Public Event LeggiUltimaVersioneSoftwareCompleted As LeggiUltimaVersioneSoftwareCompletedEventHandler
    
    Public Event IncrementaInstallazioniCompleted As IncrementaInstallazioniCompletedEventHandler
    
    Public Event LeggiUltimoLinkDownloadSoftwareCompleted As LeggiUltimoLinkDownloadSoftwareCompletedEventHandler
    
    Public Event aggiornaNomeSoftwareCompleted As aggiornaNomeSoftwareCompletedEventHandler
    
    Public Event aggiornaUltimaVersioneSoftwareCompleted As aggiornaUltimaVersioneSoftwareCompletedEventHandler
    
    Public Event InserisciDatiClienteCompleted As InserisciDatiClienteCompletedEventHandler
    
    Public Event ProcediAdAttivazioneDefinitivaCompleted As ProcediAdAttivazioneDefinitivaCompletedEventHandler
    
    Public Event ProcediAdAttivazioneTrialCompleted As ProcediAdAttivazioneTrialCompletedEventHandler
    
    Public Event ModificaPostazioniAbilitabiliAttiveCompleted As ModificaPostazioniAbilitabiliAttiveCompletedEventHandler
    
    Public Event ControlloAttivazioneDefinitivaCompleted As ControlloAttivazioneDefinitivaCompletedEventHandler
    
    Public Event ControlloAttivazioneTrialCompleted As ControlloAttivazioneTrialCompletedEventHandler
    
    Public Event PostazioneAbilitateResidueCompleted As PostazioneAbilitateResidueCompletedEventHandler
    
    Public Event PostazioneAbilitateResidueTrialCompleted As PostazioneAbilitateResidueTrialCompletedEventHandler
    
    Public Event ControllaTutteLeAttivazioniCompleted As ControllaTutteLeAttivazioniCompletedEventHandler
    
    ''' <summary>
    ''' Both DataSet-returning operations deliver their data through the event arguments, not
    ''' through a return value, when called asynchronously.
    ''' </summary>
    Public Event DataSetTabellaSoftwareCompleted As DataSetTabellaSoftwareCompletedEventHandler
    
    Public Event InserisciCodiceAttivazioneAnnualeCompleted As InserisciCodiceAttivazioneAnnualeCompletedEventHandler
    
    Public Event ControllaAttivazioneCompleted As ControllaAttivazioneCompletedEventHandler
    
    Public Event ControllaICodiciAttivazioneAnnualiAttivazioniCompleted As ControllaICodiciAttivazioneAnnualiAttivazioniCompletedEventHandler
    
    Public Event ProcediAdCancellazioneDiUnAttivazioneCompleted As ProcediAdCancellazioneDiUnAttivazioneCompletedEventHandler
    
    Public Event ControlloDurataTrialInNumeroGiorniCompleted As ControlloDurataTrialInNumeroGiorniCompletedEventHandler
    
    Public Event CreaChiaveAttivazioneCriptataDaPartitaIVACompleted As CreaChiaveAttivazioneCriptataDaPartitaIVACompletedEventHandler
    
    Public Event MetodoDiDecripatazioneCompleted As MetodoDiDecripatazioneCompletedEventHandler
    
    Public Event MandaEmailAttivazioneTrialCompleted As MandaEmailAttivazioneTrialCompletedEventHandler
    
    Public Event CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompleted As CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompletedEventHandler
    
    Public Event MandaEmailRinnovoAnnualeCompleted As MandaEmailRinnovoAnnualeCompletedEventHandler
    
    Public Event PrendiFatturaDalDBCompleted As PrendiFatturaDalDBCompletedEventHandler
    
    Public Event TutteLeFatturePRINOROCompleted As TutteLeFatturePRINOROCompletedEventHandler
    
    Public Event SalvaFatturaNelDBCompleted As SalvaFatturaNelDBCompletedEventHandler
    
    Public Event CancellaFatturaDalDBCompleted As CancellaFatturaDalDBCompletedEventHandler
    
    Public Event ControlloAcquistoSenzaRinnoviAnnualiCompleted As ControlloAcquistoSenzaRinnoviAnnualiCompletedEventHandler
    
    Public Event CambioTipoAttivazioneCompleted As CambioTipoAttivazioneCompletedEventHandler
    
    Public Event DatadiSistemaCompleted As DatadiSistemaCompletedEventHandler
    
    Public Event scriviLogCompleted As scriviLogCompletedEventHandler
    
    Public Event NotificheAdminCompleted As NotificheAdminCompletedEventHandler
    
    ''' <summary>
    ''' Sends six values in this order: codiceAttivazione, ScadenzaTrial, email, ClienteAdmin,
    ''' idSoftware and the TipoAttivazione value. In the wrapped literal style each parameter name
    ''' becomes the XML element name in the request, so renaming a parameter here changes what is
    ''' sent. ScadenzaTrial travels as a String, so its format is whatever the caller passes.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InserisciCodiceAttivazioneConImpostazioneGiorniTrial", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub InserisciCodiceAttivazioneConImpostazioneGiorniTrial(ByVal codiceAttivazione As String, ByVal ScadenzaTrial As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
        ' Invoke finds this method by the name string to read its SOAP attributes, so the string
        ' must equal the method name exactly. The reply carries no value to return, and a SOAP
        ' fault or transport error surfaces here as an exception.
        Me.Invoke("InserisciCodiceAttivazioneConImpostazioneGiorniTrial", New Object() {codiceAttivazione, ScadenzaTrial, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum})
    End Sub
    
    ''' <summary>
    ''' Starts the call with no user state. The user state is what CancelAsync and the Completed
    ''' handler use to tell simultaneous calls apart, so callers that run several calls at once
    ''' should use the other overload.
    ''' </summary>
    Public Overloads Sub InserisciCodiceAttivazioneConImpostazioneGiorniTrialAsync(ByVal codiceAttivazione As String, ByVal ScadenzaTrial As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
        Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialAsync(codiceAttivazione, ScadenzaTrial, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum, Nothing)
    End Sub
    
    Public Overloads Sub InserisciCodiceAttivazioneConImpostazioneGiorniTrialAsync(ByVal codiceAttivazione As String, ByVal ScadenzaTrial As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione, ByVal userState As Object)
        ' The delegate is created on the first asynchronous call and cached, so later calls pass
        ' the same instance to InvokeAsync.
        If (Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted Is Nothing) Then
            Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted = AddressOf Me.OnInserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted
        End If
        ' Returns at once. The reply is delivered later to the cached callback, which InvokeAsync
        ' posts through the synchronization context current at this call, so in a Windows Forms
        ' caller the Completed event runs on the calling UI thread.
        Me.InvokeAsync("InserisciCodiceAttivazioneConImpostazioneGiorniTrial", New Object() {codiceAttivazione, ScadenzaTrial, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum}, Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted, userState)
    End Sub
    
    Private Sub OnInserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted(ByVal arg As Object)
        ' Tests the event's hidden backing field, so no arguments object is built when nobody has
        ' subscribed.
        If (Not (Me.InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Only Error, Cancelled and UserState are forwarded, because this operation has no
            ' result value.
            RaiseEvent InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The same call without ScadenzaTrial: five values in the order codiceAttivazione, email,
    ''' ClienteAdmin, idSoftware, TipoAttivazione. The TipoAttivazione value goes through the same
    ''' XML serializer as the strings.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InserisciCodiceAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub InserisciCodiceAttivazione(ByVal codiceAttivazione As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
        ' The array must list values in the same order as the method's parameters, because the
        ' serializer maps them by position onto the parameter list it reads from this method.
        Me.Invoke("InserisciCodiceAttivazione", New Object() {codiceAttivazione, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum})
    End Sub
    
    Public Overloads Sub InserisciCodiceAttivazioneAsync(ByVal codiceAttivazione As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione)
        Me.InserisciCodiceAttivazioneAsync(codiceAttivazione, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum, Nothing)
    End Sub
    
    ''' <summary>
    ''' The asynchronous overload builds its own copy of the argument array. Any change to the
    ''' parameter list must be made in all three methods of the group and in the synchronous call's
    ''' array.
    ''' </summary>
    Public Overloads Sub InserisciCodiceAttivazioneAsync(ByVal codiceAttivazione As String, ByVal email As String, ByVal ClienteAdmin As String, ByVal idSoftware As String, ByVal TipoAttivazioneEnum As TipoAttivazione, ByVal userState As Object)
        If (Me.InserisciCodiceAttivazioneOperationCompleted Is Nothing) Then
            Me.InserisciCodiceAttivazioneOperationCompleted = AddressOf Me.OnInserisciCodiceAttivazioneOperationCompleted
        End If
        Me.InvokeAsync("InserisciCodiceAttivazione", New Object() {codiceAttivazione, email, ClienteAdmin, idSoftware, TipoAttivazioneEnum}, Me.InserisciCodiceAttivazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnInserisciCodiceAttivazioneOperationCompleted(ByVal arg As Object)
        ' The cast to InvokeCompletedEventArgs holds because InvokeAsync always completes with
        ' that type for these callbacks.
        If (Not (Me.InserisciCodiceAttivazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent InserisciCodiceAttivazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends only NomeSoftware and returns nothing, so the synchronous caller learns of success
    ''' only from the absence of an exception.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InserisciSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub InserisciSoftware(ByVal NomeSoftware As String)
        Me.Invoke("InserisciSoftware", New Object() {NomeSoftware})
    End Sub
    
    Public Overloads Sub InserisciSoftwareAsync(ByVal NomeSoftware As String)
        Me.InserisciSoftwareAsync(NomeSoftware, Nothing)
    End Sub
    
    ''' <summary>
    ''' A second call with the same non-Nothing user state while the first is still pending is
    ''' rejected by the base class, so a unique state object is needed per outstanding call.
    ''' </summary>
    Public Overloads Sub InserisciSoftwareAsync(ByVal NomeSoftware As String, ByVal userState As Object)
        If (Me.InserisciSoftwareOperationCompleted Is Nothing) Then
            Me.InserisciSoftwareOperationCompleted = AddressOf Me.OnInserisciSoftwareOperationCompleted
        End If
        Me.InvokeAsync("InserisciSoftware", New Object() {NomeSoftware}, Me.InserisciSoftwareOperationCompleted, userState)
    End Sub
    
    Private Sub OnInserisciSoftwareOperationCompleted(ByVal arg As Object)
        ' If handlers are added only after the call has finished, this test finds none and the
        ' outcome of that call is lost.
        If (Not (Me.InserisciSoftwareCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent InserisciSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The lower-case name is used unchanged in the action, the request element and the Invoke
    ''' string. Changing its casing in only one of these places breaks the call.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/cancellaSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub cancellaSoftware(ByVal idSoftware As String)
        Me.Invoke("cancellaSoftware", New Object() {idSoftware})
    End Sub
    
    Public Overloads Sub cancellaSoftwareAsync(ByVal idSoftware As String)
        Me.cancellaSoftwareAsync(idSoftware, Nothing)
    End Sub
    
    ''' <summary>
    ''' Like every Async method here, this one reports failures only through the Completed event's
    ''' Error property; it does not throw for a failed remote call.
    ''' </summary>
    Public Overloads Sub cancellaSoftwareAsync(ByVal idSoftware As String, ByVal userState As Object)
        If (Me.cancellaSoftwareOperationCompleted Is Nothing) Then
            Me.cancellaSoftwareOperationCompleted = AddressOf Me.OncancellaSoftwareOperationCompleted
        End If
        Me.InvokeAsync("cancellaSoftware", New Object() {idSoftware}, Me.cancellaSoftwareOperationCompleted, userState)
    End Sub
    
    Private Sub OncancellaSoftwareOperationCompleted(ByVal arg As Object)
        If (Not (Me.cancellaSoftwareCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent cancellaSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The first operation with a result. Invoke returns the reply's output values as an object
    ''' array, and element 0 holds the return value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/LeggiUltimaVersioneSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function LeggiUltimaVersioneSoftware(ByVal idSoftware As String) As String
        Dim results() As Object = Me.Invoke("LeggiUltimaVersioneSoftware", New Object() {idSoftware})
        ' CType to String. If the reply carries no value element, the result is Nothing, so
        ' callers comparing version strings must handle Nothing.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub LeggiUltimaVersioneSoftwareAsync(ByVal idSoftware As String)
        Me.LeggiUltimaVersioneSoftwareAsync(idSoftware, Nothing)
    End Sub
    
    Public Overloads Sub LeggiUltimaVersioneSoftwareAsync(ByVal idSoftware As String, ByVal userState As Object)
        If (Me.LeggiUltimaVersioneSoftwareOperationCompleted Is Nothing) Then
            Me.LeggiUltimaVersioneSoftwareOperationCompleted = AddressOf Me.OnLeggiUltimaVersioneSoftwareOperationCompleted
        End If
        ' The userState passed here comes back unchanged in the event arguments. That is the only
        ' way a handler can match a reply to the request that caused it.
        Me.InvokeAsync("LeggiUltimaVersioneSoftware", New Object() {idSoftware}, Me.LeggiUltimaVersioneSoftwareOperationCompleted, userState)
    End Sub
    
    Private Sub OnLeggiUltimaVersioneSoftwareOperationCompleted(ByVal arg As Object)
        If (Not (Me.LeggiUltimaVersioneSoftwareCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw Results array is passed into the operation's own arguments type, which is
            ' how the asynchronous caller reaches the same value the synchronous call reads from
            ' element 0.
            RaiseEvent LeggiUltimaVersioneSoftwareCompleted(Me, New LeggiUltimaVersioneSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' A void call keyed only by idSoftware. Invoke blocks until the reply arrives, so calling it
    ''' on a UI thread stalls the interface for the whole round trip; the Async variant avoids that.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/IncrementaInstallazioni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub IncrementaInstallazioni(ByVal idSoftware As String)
        Me.Invoke("IncrementaInstallazioni", New Object() {idSoftware})
    End Sub
    
    Public Overloads Sub IncrementaInstallazioniAsync(ByVal idSoftware As String)
        Me.IncrementaInstallazioniAsync(idSoftware, Nothing)
    End Sub
    
    ''' <summary>
    ''' The callback field for this operation is separate from the others, so starting this call
    ''' does not disturb pending calls of other operations.
    ''' </summary>
    Public Overloads Sub IncrementaInstallazioniAsync(ByVal idSoftware As String, ByVal userState As Object)
        If (Me.IncrementaInstallazioniOperationCompleted Is Nothing) Then
            Me.IncrementaInstallazioniOperationCompleted = AddressOf Me.OnIncrementaInstallazioniOperationCompleted
        End If
        Me.InvokeAsync("IncrementaInstallazioni", New Object() {idSoftware}, Me.IncrementaInstallazioniOperationCompleted, userState)
    End Sub
    
    Private Sub OnIncrementaInstallazioniOperationCompleted(ByVal arg As Object)
        If (Not (Me.IncrementaInstallazioniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent IncrementaInstallazioniCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns one String from element 0 of the reply. The proxy does not check that it is a
    ''' well-formed URI or that it is non-empty.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/LeggiUltimoLinkDownloadSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function LeggiUltimoLinkDownloadSoftware(ByVal idSoftware As String) As String
        Dim results() As Object = Me.Invoke("LeggiUltimoLinkDownloadSoftware", New Object() {idSoftware})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub LeggiUltimoLinkDownloadSoftwareAsync(ByVal idSoftware As String)
        Me.LeggiUltimoLinkDownloadSoftwareAsync(idSoftware, Nothing)
    End Sub
    
    Public Overloads Sub LeggiUltimoLinkDownloadSoftwareAsync(ByVal idSoftware As String, ByVal userState As Object)
        If (Me.LeggiUltimoLinkDownloadSoftwareOperationCompleted Is Nothing) Then
            Me.LeggiUltimoLinkDownloadSoftwareOperationCompleted = AddressOf Me.OnLeggiUltimoLinkDownloadSoftwareOperationCompleted
        End If
        ' The arguments of an asynchronous call are captured in a new array at this moment, so
        ' changing the caller's variables afterwards does not affect the request.
        Me.InvokeAsync("LeggiUltimoLinkDownloadSoftware", New Object() {idSoftware}, Me.LeggiUltimoLinkDownloadSoftwareOperationCompleted, userState)
    End Sub
    
    Private Sub OnLeggiUltimoLinkDownloadSoftwareOperationCompleted(ByVal arg As Object)
        If (Not (Me.LeggiUltimoLinkDownloadSoftwareCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The handler wraps the Results array without reading it. A reply that failed leaves
            ' Error set, and the result should not be read in that case.
            RaiseEvent LeggiUltimoLinkDownloadSoftwareCompleted(Me, New LeggiUltimoLinkDownloadSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' NomeSoftware comes first and idSoftware second. Both are String, so swapped arguments still
    ''' compile and the call sites must keep this order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/aggiornaNomeSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub aggiornaNomeSoftware(ByVal NomeSoftware As String, ByVal idSoftware As String)
        Me.Invoke("aggiornaNomeSoftware", New Object() {NomeSoftware, idSoftware})
    End Sub
    
    Public Overloads Sub aggiornaNomeSoftwareAsync(ByVal NomeSoftware As String, ByVal idSoftware As String)
        Me.aggiornaNomeSoftwareAsync(NomeSoftware, idSoftware, Nothing)
    End Sub
    
    Public Overloads Sub aggiornaNomeSoftwareAsync(ByVal NomeSoftware As String, ByVal idSoftware As String, ByVal userState As Object)
        If (Me.aggiornaNomeSoftwareOperationCompleted Is Nothing) Then
            Me.aggiornaNomeSoftwareOperationCompleted = AddressOf Me.OnaggiornaNomeSoftwareOperationCompleted
        End If
        ' Keeps the same order, NomeSoftware then idSoftware, as the synchronous array; the two
        ' arrays must stay in step.
        Me.InvokeAsync("aggiornaNomeSoftware", New Object() {NomeSoftware, idSoftware}, Me.aggiornaNomeSoftwareOperationCompleted, userState)
    End Sub
    
    Private Sub OnaggiornaNomeSoftwareOperationCompleted(ByVal arg As Object)
        If (Not (Me.aggiornaNomeSoftwareCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent aggiornaNomeSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Three strings in the order versione, link, idSoftware. As with aggiornaNomeSoftware, the
    ''' compiler cannot catch a swapped pair, because every parameter is a String.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/aggiornaUltimaVersioneSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub aggiornaUltimaVersioneSoftware(ByVal versione As String, ByVal link As String, ByVal idSoftware As String)
        Me.Invoke("aggiornaUltimaVersioneSoftware", New Object() {versione, link, idSoftware})
    End Sub
    
    Public Overloads Sub aggiornaUltimaVersioneSoftwareAsync(ByVal versione As String, ByVal link As String, ByVal idSoftware As String)
        Me.aggiornaUltimaVersioneSoftwareAsync(versione, link, idSoftware, Nothing)
    End Sub
    
    Public Overloads Sub aggiornaUltimaVersioneSoftwareAsync(ByVal versione As String, ByVal link As String, ByVal idSoftware As String, ByVal userState As Object)
        If (Me.aggiornaUltimaVersioneSoftwareOperationCompleted Is Nothing) Then
            Me.aggiornaUltimaVersioneSoftwareOperationCompleted = AddressOf Me.OnaggiornaUltimaVersioneSoftwareOperationCompleted
        End If
        ' The argument order here mirrors the synchronous method; a reordering in one place and
        ' not the other would send values under the wrong element names.
        Me.InvokeAsync("aggiornaUltimaVersioneSoftware", New Object() {versione, link, idSoftware}, Me.aggiornaUltimaVersioneSoftwareOperationCompleted, userState)
    End Sub
    
    Private Sub OnaggiornaUltimaVersioneSoftwareOperationCompleted(ByVal arg As Object)
        If (Not (Me.aggiornaUltimaVersioneSoftwareCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent aggiornaUltimaVersioneSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Six strings in the order codiceAttivazione, cliente, PartitaIva, citta, indirizzo, cap. Each
    ''' is sent as given, with no trimming or validation in the proxy.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InserisciDatiCliente", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub InserisciDatiCliente(ByVal codiceAttivazione As String, ByVal cliente As String, ByVal PartitaIva As String, ByVal citta As String, ByVal indirizzo As String, ByVal cap As String)
        Me.Invoke("InserisciDatiCliente", New Object() {codiceAttivazione, cliente, PartitaIva, citta, indirizzo, cap})
    End Sub
    
    Public Overloads Sub InserisciDatiClienteAsync(ByVal codiceAttivazione As String, ByVal cliente As String, ByVal PartitaIva As String, ByVal citta As String, ByVal indirizzo As String, ByVal cap As String)
        Me.InserisciDatiClienteAsync(codiceAttivazione, cliente, PartitaIva, citta, indirizzo, cap, Nothing)
    End Sub
    
    Public Overloads Sub InserisciDatiClienteAsync(ByVal codiceAttivazione As String, ByVal cliente As String, ByVal PartitaIva As String, ByVal citta As String, ByVal indirizzo As String, ByVal cap As String, ByVal userState As Object)
        If (Me.InserisciDatiClienteOperationCompleted Is Nothing) Then
            Me.InserisciDatiClienteOperationCompleted = AddressOf Me.OnInserisciDatiClienteOperationCompleted
        End If
        Me.InvokeAsync("InserisciDatiCliente", New Object() {codiceAttivazione, cliente, PartitaIva, citta, indirizzo, cap}, Me.InserisciDatiClienteOperationCompleted, userState)
    End Sub
    
    Private Sub OnInserisciDatiClienteOperationCompleted(ByVal arg As Object)
        If (Not (Me.InserisciDatiClienteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent InserisciDatiClienteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends only codiceAttivazione and returns nothing. A rejection by the service can only reach
    ''' the caller as a SOAP fault, which Invoke raises as an exception.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ProcediAdAttivazioneDefinitiva", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub ProcediAdAttivazioneDefinitiva(ByVal codiceAttivazione As String)
        Me.Invoke("ProcediAdAttivazioneDefinitiva", New Object() {codiceAttivazione})
    End Sub
    
    Public Overloads Sub ProcediAdAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String)
        Me.ProcediAdAttivazioneDefinitivaAsync(codiceAttivazione, Nothing)
    End Sub
    
    ''' <summary>
    ''' The overload with userState is the one every other Async entry point for this operation ends
    ''' in.
    ''' </summary>
    Public Overloads Sub ProcediAdAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.ProcediAdAttivazioneDefinitivaOperationCompleted Is Nothing) Then
            Me.ProcediAdAttivazioneDefinitivaOperationCompleted = AddressOf Me.OnProcediAdAttivazioneDefinitivaOperationCompleted
        End If
        Me.InvokeAsync("ProcediAdAttivazioneDefinitiva", New Object() {codiceAttivazione}, Me.ProcediAdAttivazioneDefinitivaOperationCompleted, userState)
    End Sub
    
    Private Sub OnProcediAdAttivazioneDefinitivaOperationCompleted(ByVal arg As Object)
        If (Not (Me.ProcediAdAttivazioneDefinitivaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ProcediAdAttivazioneDefinitivaCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The synchronous trial counterpart of ProcediAdAttivazioneDefinitiva takes the same single
    ''' argument; only the operation name in the action and the Invoke string differs.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ProcediAdAttivazioneTrial", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub ProcediAdAttivazioneTrial(ByVal codiceAttivazione As String)
        Me.Invoke("ProcediAdAttivazioneTrial", New Object() {codiceAttivazione})
    End Sub
    
    Public Overloads Sub ProcediAdAttivazioneTrialAsync(ByVal codiceAttivazione As String)
        Me.ProcediAdAttivazioneTrialAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub ProcediAdAttivazioneTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.ProcediAdAttivazioneTrialOperationCompleted Is Nothing) Then
            Me.ProcediAdAttivazioneTrialOperationCompleted = AddressOf Me.OnProcediAdAttivazioneTrialOperationCompleted
        End If
        ' The operation name passed to InvokeAsync must match the synchronous method's name, just
        ' as for Invoke, because the base class looks up the SOAP metadata by that name.
        Me.InvokeAsync("ProcediAdAttivazioneTrial", New Object() {codiceAttivazione}, Me.ProcediAdAttivazioneTrialOperationCompleted, userState)
    End Sub
    
    Private Sub OnProcediAdAttivazioneTrialOperationCompleted(ByVal arg As Object)
        If (Not (Me.ProcediAdAttivazioneTrialCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ProcediAdAttivazioneTrialCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The second value is a String named PostazioniAbiltabili, spelled as declared. That spelling
    ''' is also the XML element name on the wire, so correcting it here alone would change the
    ''' request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ModificaPostazioniAbilitabiliAttive", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub ModificaPostazioniAbilitabiliAttive(ByVal codiceAttivazione As String, ByVal PostazioniAbiltabili As String)
        Me.Invoke("ModificaPostazioniAbilitabiliAttive", New Object() {codiceAttivazione, PostazioniAbiltabili})
    End Sub
    
    Public Overloads Sub ModificaPostazioniAbilitabiliAttiveAsync(ByVal codiceAttivazione As String, ByVal PostazioniAbiltabili As String)
        Me.ModificaPostazioniAbilitabiliAttiveAsync(codiceAttivazione, PostazioniAbiltabili, Nothing)
    End Sub
    
    Public Overloads Sub ModificaPostazioniAbilitabiliAttiveAsync(ByVal codiceAttivazione As String, ByVal PostazioniAbiltabili As String, ByVal userState As Object)
        If (Me.ModificaPostazioniAbilitabiliAttiveOperationCompleted Is Nothing) Then
            Me.ModificaPostazioniAbilitabiliAttiveOperationCompleted = AddressOf Me.OnModificaPostazioniAbilitabiliAttiveOperationCompleted
        End If
        ' Two values, codiceAttivazione then PostazioniAbiltabili, in the same order as the
        ' synchronous method.
        Me.InvokeAsync("ModificaPostazioniAbilitabiliAttive", New Object() {codiceAttivazione, PostazioniAbiltabili}, Me.ModificaPostazioniAbilitabiliAttiveOperationCompleted, userState)
    End Sub
    
    Private Sub OnModificaPostazioniAbilitabiliAttiveOperationCompleted(ByVal arg As Object)
        If (Not (Me.ModificaPostazioniAbilitabiliAttiveCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ModificaPostazioniAbilitabiliAttiveCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' A Boolean reply: CType unboxes element 0. A Nothing element would convert to False, so a
    ''' missing value looks the same as a negative answer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControlloAttivazioneDefinitiva", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ControlloAttivazioneDefinitiva(ByVal codiceAttivazione As String) As Boolean
        Dim results() As Object = Me.Invoke("ControlloAttivazioneDefinitiva", New Object() {codiceAttivazione})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub ControlloAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String)
        Me.ControlloAttivazioneDefinitivaAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub ControlloAttivazioneDefinitivaAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.ControlloAttivazioneDefinitivaOperationCompleted Is Nothing) Then
            Me.ControlloAttivazioneDefinitivaOperationCompleted = AddressOf Me.OnControlloAttivazioneDefinitivaOperationCompleted
        End If
        ' An asynchronous caller gets the Boolean only through the Completed event's arguments,
        ' built from the reply's Results.
        Me.InvokeAsync("ControlloAttivazioneDefinitiva", New Object() {codiceAttivazione}, Me.ControlloAttivazioneDefinitivaOperationCompleted, userState)
    End Sub
    
    Private Sub OnControlloAttivazioneDefinitivaOperationCompleted(ByVal arg As Object)
        If (Not (Me.ControlloAttivazioneDefinitivaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ControlloAttivazioneDefinitivaCompleted(Me, New ControlloAttivazioneDefinitivaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The trial counterpart of ControlloAttivazioneDefinitiva, with the same argument, the same
    ''' Boolean return and the same conversion of element 0.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControlloAttivazioneTrial", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ControlloAttivazioneTrial(ByVal codiceAttivazione As String) As Boolean
        Dim results() As Object = Me.Invoke("ControlloAttivazioneTrial", New Object() {codiceAttivazione})
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub ControlloAttivazioneTrialAsync(ByVal codiceAttivazione As String)
        Me.ControlloAttivazioneTrialAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub ControlloAttivazioneTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.ControlloAttivazioneTrialOperationCompleted Is Nothing) Then
            Me.ControlloAttivazioneTrialOperationCompleted = AddressOf Me.OnControlloAttivazioneTrialOperationCompleted
        End If
        ' Runs independently of ControlloAttivazioneDefinitivaAsync. Both can be pending at once,
        ' because each operation has its own callback and event.
        Me.InvokeAsync("ControlloAttivazioneTrial", New Object() {codiceAttivazione}, Me.ControlloAttivazioneTrialOperationCompleted, userState)
    End Sub
    
    Private Sub OnControlloAttivazioneTrialOperationCompleted(ByVal arg As Object)
        If (Not (Me.ControlloAttivazioneTrialCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ControlloAttivazioneTrialCompleted(Me, New ControlloAttivazioneTrialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' An Integer reply: CType converts element 0, and a Nothing element would become 0,
    ''' indistinguishable from a real zero.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/PostazioneAbilitateResidue", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function PostazioneAbilitateResidue(ByVal codiceAttivazione As String) As Integer
        Dim results() As Object = Me.Invoke("PostazioneAbilitateResidue", New Object() {codiceAttivazione})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub PostazioneAbilitateResidueAsync(ByVal codiceAttivazione As String)
        Me.PostazioneAbilitateResidueAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub PostazioneAbilitateResidueAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.PostazioneAbilitateResidueOperationCompleted Is Nothing) Then
            Me.PostazioneAbilitateResidueOperationCompleted = AddressOf Me.OnPostazioneAbilitateResidueOperationCompleted
        End If
        ' As with the other Async methods, the Integer arrives later in the Completed event's
        ' arguments rather than as a return value.
        Me.InvokeAsync("PostazioneAbilitateResidue", New Object() {codiceAttivazione}, Me.PostazioneAbilitateResidueOperationCompleted, userState)
    End Sub
    
    Private Sub OnPostazioneAbilitateResidueOperationCompleted(ByVal arg As Object)
        If (Not (Me.PostazioneAbilitateResidueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent PostazioneAbilitateResidueCompleted(Me, New PostazioneAbilitateResidueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The trial counterpart of PostazioneAbilitateResidue, with the same single argument and the
    ''' same Integer conversion of element 0.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/PostazioneAbilitateResidueTrial", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function PostazioneAbilitateResidueTrial(ByVal codiceAttivazione As String) As Integer
        Dim results() As Object = Me.Invoke("PostazioneAbilitateResidueTrial", New Object() {codiceAttivazione})
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub PostazioneAbilitateResidueTrialAsync(ByVal codiceAttivazione As String)
        Me.PostazioneAbilitateResidueTrialAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub PostazioneAbilitateResidueTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.PostazioneAbilitateResidueTrialOperationCompleted Is Nothing) Then
            Me.PostazioneAbilitateResidueTrialOperationCompleted = AddressOf Me.OnPostazioneAbilitateResidueTrialOperationCompleted
        End If
        ' Uses its own callback field, so it can be pending alongside
        ' PostazioneAbilitateResidueAsync without either event firing for the other's reply.
        Me.InvokeAsync("PostazioneAbilitateResidueTrial", New Object() {codiceAttivazione}, Me.PostazioneAbilitateResidueTrialOperationCompleted, userState)
    End Sub
    
    Private Sub OnPostazioneAbilitateResidueTrialOperationCompleted(ByVal arg As Object)
        If (Not (Me.PostazioneAbilitateResidueTrialCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent PostazioneAbilitateResidueTrialCompleted(Me, New PostazioneAbilitateResidueTrialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes no arguments. The reply is read into a DataSet, whose XML form carries its schema with
    ''' the data, so the tables and columns the caller sees are whatever the service sends.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControllaTutteLeAttivazioni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ControllaTutteLeAttivazioni() As System.Data.DataSet
        ' New Object(-1) {} is a zero-length array: an upper bound of -1 means no elements, which
        ' matches a request with no parameters.
        Dim results() As Object = Me.Invoke("ControllaTutteLeAttivazioni", New Object(-1) {})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub ControllaTutteLeAttivazioniAsync()
        Me.ControllaTutteLeAttivazioniAsync(Nothing)
    End Sub
    
    Public Overloads Sub ControllaTutteLeAttivazioniAsync(ByVal userState As Object)
        If (Me.ControllaTutteLeAttivazioniOperationCompleted Is Nothing) Then
            Me.ControllaTutteLeAttivazioniOperationCompleted = AddressOf Me.OnControllaTutteLeAttivazioniOperationCompleted
        End If
        ' The same zero-length array is used for the asynchronous call, so only the callback and
        ' userState distinguish it from the synchronous path.
        Me.InvokeAsync("ControllaTutteLeAttivazioni", New Object(-1) {}, Me.ControllaTutteLeAttivazioniOperationCompleted, userState)
    End Sub
    
    Private Sub OnControllaTutteLeAttivazioniOperationCompleted(ByVal arg As Object)
        If (Not (Me.ControllaTutteLeAttivazioniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The DataSet reaches asynchronous callers through the arguments type built from
            ' Results, not through any return value.
            RaiseEvent ControllaTutteLeAttivazioniCompleted(Me, New ControllaTutteLeAttivazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Also parameterless and DataSet-returning. The element-0 cast fails with an
    ''' InvalidCastException if the reply holds anything other than a DataSet.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/DataSetTabellaSoftware", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DataSetTabellaSoftware() As System.Data.DataSet
        Dim results() As Object = Me.Invoke("DataSetTabellaSoftware", New Object(-1) {})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub DataSetTabellaSoftwareAsync()
        Me.DataSetTabellaSoftwareAsync(Nothing)
    End Sub
    
    Public Overloads Sub DataSetTabellaSoftwareAsync(ByVal userState As Object)
        If (Me.DataSetTabellaSoftwareOperationCompleted Is Nothing) Then
            Me.DataSetTabellaSoftwareOperationCompleted = AddressOf Me.OnDataSetTabellaSoftwareOperationCompleted
        End If
        ' Starts the parameterless call. The zero-length array and the cached callback are the
        ' only inputs besides userState.
        Me.InvokeAsync("DataSetTabellaSoftware", New Object(-1) {}, Me.DataSetTabellaSoftwareOperationCompleted, userState)
    End Sub
    
    Private Sub OnDataSetTabellaSoftwareOperationCompleted(ByVal arg As Object)
        If (Not (Me.DataSetTabellaSoftwareCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DataSetTabellaSoftwareCompleted(Me, New DataSetTabellaSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Two strings, CodiceAttivazioneAnnuale first and codiceAttivazione second. Because both are
    ''' String, swapped arguments compile silently.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/InserisciCodiceAttivazioneAnnuale", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub InserisciCodiceAttivazioneAnnuale(ByVal CodiceAttivazioneAnnuale As String, ByVal codiceAttivazione As String)
        Me.Invoke("InserisciCodiceAttivazioneAnnuale", New Object() {CodiceAttivazioneAnnuale, codiceAttivazione})
    End Sub
    
    Public Overloads Sub InserisciCodiceAttivazioneAnnualeAsync(ByVal CodiceAttivazioneAnnuale As String, ByVal codiceAttivazione As String)
        Me.InserisciCodiceAttivazioneAnnualeAsync(CodiceAttivazioneAnnuale, codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub InserisciCodiceAttivazioneAnnualeAsync(ByVal CodiceAttivazioneAnnuale As String, ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.InserisciCodiceAttivazioneAnnualeOperationCompleted Is Nothing) Then
            Me.InserisciCodiceAttivazioneAnnualeOperationCompleted = AddressOf Me.OnInserisciCodiceAttivazioneAnnualeOperationCompleted
        End If
        ' Keeps the annual code first, as in the synchronous method.
        Me.InvokeAsync("InserisciCodiceAttivazioneAnnuale", New Object() {CodiceAttivazioneAnnuale, codiceAttivazione}, Me.InserisciCodiceAttivazioneAnnualeOperationCompleted, userState)
    End Sub
    
    Private Sub OnInserisciCodiceAttivazioneAnnualeOperationCompleted(ByVal arg As Object)
        If (Not (Me.InserisciCodiceAttivazioneAnnualeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent InserisciCodiceAttivazioneAnnualeCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Two strings in the order codiceAttivazione, idSoftware, returning a DataSet. A Nothing
    ''' element 0 passes through the cast as Nothing, so callers should check before reading tables.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControllaAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ControllaAttivazione(ByVal codiceAttivazione As String, ByVal idSoftware As String) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("ControllaAttivazione", New Object() {codiceAttivazione, idSoftware})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub ControllaAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String)
        Me.ControllaAttivazioneAsync(codiceAttivazione, idSoftware, Nothing)
    End Sub
    
    Public Overloads Sub ControllaAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal userState As Object)
        If (Me.ControllaAttivazioneOperationCompleted Is Nothing) Then
            Me.ControllaAttivazioneOperationCompleted = AddressOf Me.OnControllaAttivazioneOperationCompleted
        End If
        Me.InvokeAsync("ControllaAttivazione", New Object() {codiceAttivazione, idSoftware}, Me.ControllaAttivazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnControllaAttivazioneOperationCompleted(ByVal arg As Object)
        If (Not (Me.ControllaAttivazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ControllaAttivazioneCompleted(Me, New ControllaAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' One string in, a DataSet out. As with the other DataSet calls, the table layout depends
    ''' entirely on the reply.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControllaICodiciAttivazioneAnnualiAttivazioni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ControllaICodiciAttivazioneAnnualiAttivazioni(ByVal codiceAttivazione As String) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("ControllaICodiciAttivazioneAnnualiAttivazioni", New Object() {codiceAttivazione})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub ControllaICodiciAttivazioneAnnualiAttivazioniAsync(ByVal codiceAttivazione As String)
        Me.ControllaICodiciAttivazioneAnnualiAttivazioniAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub ControllaICodiciAttivazioneAnnualiAttivazioniAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.ControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted Is Nothing) Then
            Me.ControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted = AddressOf Me.OnControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted
        End If
        ' Each Completed event of this operation carries the userState given here, so a caller
        ' checking several activation codes at once can tell the replies apart.
        Me.InvokeAsync("ControllaICodiciAttivazioneAnnualiAttivazioni", New Object() {codiceAttivazione}, Me.ControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted, userState)
    End Sub
    
    Private Sub OnControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted(ByVal arg As Object)
        If (Not (Me.ControllaICodiciAttivazioneAnnualiAttivazioniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ControllaICodiciAttivazioneAnnualiAttivazioniCompleted(Me, New ControllaICodiciAttivazioneAnnualiAttivazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends codiceAttivazione and returns nothing. The synchronous call blocks until the service
    ''' answers and throws on a fault.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ProcediAdCancellazioneDiUnAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub ProcediAdCancellazioneDiUnAttivazione(ByVal codiceAttivazione As String)
        Me.Invoke("ProcediAdCancellazioneDiUnAttivazione", New Object() {codiceAttivazione})
    End Sub
    
    Public Overloads Sub ProcediAdCancellazioneDiUnAttivazioneAsync(ByVal codiceAttivazione As String)
        Me.ProcediAdCancellazioneDiUnAttivazioneAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub ProcediAdCancellazioneDiUnAttivazioneAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.ProcediAdCancellazioneDiUnAttivazioneOperationCompleted Is Nothing) Then
            Me.ProcediAdCancellazioneDiUnAttivazioneOperationCompleted = AddressOf Me.OnProcediAdCancellazioneDiUnAttivazioneOperationCompleted
        End If
        ' Once started, the call can be stopped only through CancelAsync with this same userState.
        Me.InvokeAsync("ProcediAdCancellazioneDiUnAttivazione", New Object() {codiceAttivazione}, Me.ProcediAdCancellazioneDiUnAttivazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnProcediAdCancellazioneDiUnAttivazioneOperationCompleted(ByVal arg As Object)
        If (Not (Me.ProcediAdCancellazioneDiUnAttivazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ProcediAdCancellazioneDiUnAttivazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a String from element 0 rather than a number, so callers that convert it must handle
    ''' text that does not parse and a Nothing reply.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControlloDurataTrialInNumeroGiorni", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ControlloDurataTrialInNumeroGiorni(ByVal codiceAttivazione As String) As String
        Dim results() As Object = Me.Invoke("ControlloDurataTrialInNumeroGiorni", New Object() {codiceAttivazione})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub ControlloDurataTrialInNumeroGiorniAsync(ByVal codiceAttivazione As String)
        Me.ControlloDurataTrialInNumeroGiorniAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub ControlloDurataTrialInNumeroGiorniAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.ControlloDurataTrialInNumeroGiorniOperationCompleted Is Nothing) Then
            Me.ControlloDurataTrialInNumeroGiorniOperationCompleted = AddressOf Me.OnControlloDurataTrialInNumeroGiorniOperationCompleted
        End If
        ' The String result reaches asynchronous callers through the event's arguments type, built
        ' from Results.
        Me.InvokeAsync("ControlloDurataTrialInNumeroGiorni", New Object() {codiceAttivazione}, Me.ControlloDurataTrialInNumeroGiorniOperationCompleted, userState)
    End Sub
    
    Private Sub OnControlloDurataTrialInNumeroGiorniOperationCompleted(ByVal arg As Object)
        If (Not (Me.ControlloDurataTrialInNumeroGiorniCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ControlloDurataTrialInNumeroGiorniCompleted(Me, New ControlloDurataTrialInNumeroGiorniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends codiceAttivazione and returns the String in element 0 unchanged; the proxy does no
    ''' processing of its own on the value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CreaChiaveAttivazioneCriptataDaPartitaIVA", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CreaChiaveAttivazioneCriptataDaPartitaIVA(ByVal codiceAttivazione As String) As String
        Dim results() As Object = Me.Invoke("CreaChiaveAttivazioneCriptataDaPartitaIVA", New Object() {codiceAttivazione})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub CreaChiaveAttivazioneCriptataDaPartitaIVAAsync(ByVal codiceAttivazione As String)
        Me.CreaChiaveAttivazioneCriptataDaPartitaIVAAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub CreaChiaveAttivazioneCriptataDaPartitaIVAAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.CreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted Is Nothing) Then
            Me.CreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted = AddressOf Me.OnCreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted
        End If
        ' Follows the same lazy callback setup. The returned String arrives in the Completed
        ' event.
        Me.InvokeAsync("CreaChiaveAttivazioneCriptataDaPartitaIVA", New Object() {codiceAttivazione}, Me.CreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted, userState)
    End Sub
    
    Private Sub OnCreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted(ByVal arg As Object)
        If (Not (Me.CreaChiaveAttivazioneCriptataDaPartitaIVACompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CreaChiaveAttivazioneCriptataDaPartitaIVACompleted(Me, New CreaChiaveAttivazioneCriptataDaPartitaIVACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends DaDecriptare and returns the String in element 0. The transformation happens remotely;
    ''' nothing is computed in this class.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/MetodoDiDecripatazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MetodoDiDecripatazione(ByVal DaDecriptare As String) As String
        Dim results() As Object = Me.Invoke("MetodoDiDecripatazione", New Object() {DaDecriptare})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub MetodoDiDecripatazioneAsync(ByVal DaDecriptare As String)
        Me.MetodoDiDecripatazioneAsync(DaDecriptare, Nothing)
    End Sub
    
    Public Overloads Sub MetodoDiDecripatazioneAsync(ByVal DaDecriptare As String, ByVal userState As Object)
        If (Me.MetodoDiDecripatazioneOperationCompleted Is Nothing) Then
            Me.MetodoDiDecripatazioneOperationCompleted = AddressOf Me.OnMetodoDiDecripatazioneOperationCompleted
        End If
        ' The argument travels in the request body as plain XML text, like every other String
        ' parameter here.
        Me.InvokeAsync("MetodoDiDecripatazione", New Object() {DaDecriptare}, Me.MetodoDiDecripatazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnMetodoDiDecripatazioneOperationCompleted(ByVal arg As Object)
        If (Not (Me.MetodoDiDecripatazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent MetodoDiDecripatazioneCompleted(Me, New MetodoDiDecripatazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends codiceAttivazione and returns nothing. Because Invoke waits for the reply, the
    ''' synchronous call lasts as long as the service takes to finish the operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/MandaEmailAttivazioneTrial", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub MandaEmailAttivazioneTrial(ByVal codiceAttivazione As String)
        Me.Invoke("MandaEmailAttivazioneTrial", New Object() {codiceAttivazione})
    End Sub
    
    Public Overloads Sub MandaEmailAttivazioneTrialAsync(ByVal codiceAttivazione As String)
        Me.MandaEmailAttivazioneTrialAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub MandaEmailAttivazioneTrialAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.MandaEmailAttivazioneTrialOperationCompleted Is Nothing) Then
            Me.MandaEmailAttivazioneTrialOperationCompleted = AddressOf Me.OnMandaEmailAttivazioneTrialOperationCompleted
        End If
        ' The asynchronous form keeps the caller free while the service handles the request.
        ' Completion and any error come only through the Completed event.
        Me.InvokeAsync("MandaEmailAttivazioneTrial", New Object() {codiceAttivazione}, Me.MandaEmailAttivazioneTrialOperationCompleted, userState)
    End Sub
    
    Private Sub OnMandaEmailAttivazioneTrialOperationCompleted(ByVal arg As Object)
        If (Not (Me.MandaEmailAttivazioneTrialCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent MandaEmailAttivazioneTrialCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The only operation declared to return Object. Element 0 is passed through without a cast, so
    ''' its runtime type depends on how the XML serializer read the untyped reply element, and
    ''' callers must check that type before using it.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CreaCodiceAttivazioneAnnualeDaCodiceAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CreaCodiceAttivazioneAnnualeDaCodiceAttivazione(ByVal codiceAttivazione As String) As Object
        Dim results() As Object = Me.Invoke("CreaCodiceAttivazioneAnnualeDaCodiceAttivazione", New Object() {codiceAttivazione})
        ' Unlike every other function here, there is no CType, so a mismatch surfaces wherever the
        ' caller first uses the value, not inside the proxy.
        Return results(0)
    End Function
    
    Public Overloads Sub CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneAsync(ByVal codiceAttivazione As String)
        Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted Is Nothing) Then
            Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted = AddressOf Me.OnCreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted
        End If
        ' The Object result is handed to the asynchronous caller through the event's arguments
        ' type, just as the synchronous caller receives it.
        Me.InvokeAsync("CreaCodiceAttivazioneAnnualeDaCodiceAttivazione", New Object() {codiceAttivazione}, Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnCreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted(ByVal arg As Object)
        If (Not (Me.CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompleted(Me, New CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends codiceAttivazione and returns nothing; its shape matches MandaEmailAttivazioneTrial
    ''' under a different operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/MandaEmailRinnovoAnnuale", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub MandaEmailRinnovoAnnuale(ByVal codiceAttivazione As String)
        Me.Invoke("MandaEmailRinnovoAnnuale", New Object() {codiceAttivazione})
    End Sub
    
    Public Overloads Sub MandaEmailRinnovoAnnualeAsync(ByVal codiceAttivazione As String)
        Me.MandaEmailRinnovoAnnualeAsync(codiceAttivazione, Nothing)
    End Sub
    
    Public Overloads Sub MandaEmailRinnovoAnnualeAsync(ByVal codiceAttivazione As String, ByVal userState As Object)
        If (Me.MandaEmailRinnovoAnnualeOperationCompleted Is Nothing) Then
            Me.MandaEmailRinnovoAnnualeOperationCompleted = AddressOf Me.OnMandaEmailRinnovoAnnualeOperationCompleted
        End If
        ' Returns immediately. Completion and any error come through
        ' MandaEmailRinnovoAnnualeCompleted.
        Me.InvokeAsync("MandaEmailRinnovoAnnuale", New Object() {codiceAttivazione}, Me.MandaEmailRinnovoAnnualeOperationCompleted, userState)
    End Sub
    
    Private Sub OnMandaEmailRinnovoAnnualeOperationCompleted(ByVal arg As Object)
        If (Not (Me.MandaEmailRinnovoAnnualeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent MandaEmailRinnovoAnnualeCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends NumeroFattura and returns a byte array. The reply element is declared base64Binary, so
    ''' the serializer decodes the whole base64 text into memory before the cast to Byte().
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/PrendiFatturaDalDB", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function PrendiFatturaDalDB(ByVal NumeroFattura As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        Dim results() As Object = Me.Invoke("PrendiFatturaDalDB", New Object() {NumeroFattura})
        ' A reply with no content gives Nothing here, not an empty array, so callers should test
        ' for Nothing before reading the length.
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub PrendiFatturaDalDBAsync(ByVal NumeroFattura As String)
        Me.PrendiFatturaDalDBAsync(NumeroFattura, Nothing)
    End Sub
    
    Public Overloads Sub PrendiFatturaDalDBAsync(ByVal NumeroFattura As String, ByVal userState As Object)
        If (Me.PrendiFatturaDalDBOperationCompleted Is Nothing) Then
            Me.PrendiFatturaDalDBOperationCompleted = AddressOf Me.OnPrendiFatturaDalDBOperationCompleted
        End If
        ' The decoded bytes reach asynchronous callers through the arguments type built from
        ' Results.
        Me.InvokeAsync("PrendiFatturaDalDB", New Object() {NumeroFattura}, Me.PrendiFatturaDalDBOperationCompleted, userState)
    End Sub
    
    Private Sub OnPrendiFatturaDalDBOperationCompleted(ByVal arg As Object)
        If (Not (Me.PrendiFatturaDalDBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent PrendiFatturaDalDBCompleted(Me, New PrendiFatturaDalDBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends anno as a String and returns a DataSet. The year is not checked or parsed on the
    ''' client, so any text is forwarded.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/TutteLeFatturePRINORO", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TutteLeFatturePRINORO(ByVal anno As String) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("TutteLeFatturePRINORO", New Object() {anno})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub TutteLeFatturePRINOROAsync(ByVal anno As String)
        Me.TutteLeFatturePRINOROAsync(anno, Nothing)
    End Sub
    
    Public Overloads Sub TutteLeFatturePRINOROAsync(ByVal anno As String, ByVal userState As Object)
        If (Me.TutteLeFatturePRINOROOperationCompleted Is Nothing) Then
            Me.TutteLeFatturePRINOROOperationCompleted = AddressOf Me.OnTutteLeFatturePRINOROOperationCompleted
        End If
        ' The single argument is copied into a new array for the asynchronous request.
        Me.InvokeAsync("TutteLeFatturePRINORO", New Object() {anno}, Me.TutteLeFatturePRINOROOperationCompleted, userState)
    End Sub
    
    Private Sub OnTutteLeFatturePRINOROOperationCompleted(ByVal arg As Object)
        If (Not (Me.TutteLeFatturePRINOROCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent TutteLeFatturePRINOROCompleted(Me, New TutteLeFatturePRINOROCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The whole buffer is base64-encoded into the request, which grows it by a third. Example: a
    ''' 3,000,000 byte buffer becomes 4,000,000 characters of XML text, which must fit within the
    ''' request timeout.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/SalvaFatturaNelDB", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub SalvaFatturaNelDB(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal buffer() As Byte)
        ' Returns nothing. A failure of the upload surfaces only as an exception from Invoke.
        Me.Invoke("SalvaFatturaNelDB", New Object() {buffer})
    End Sub
    
    Public Overloads Sub SalvaFatturaNelDBAsync(ByVal buffer() As Byte)
        Me.SalvaFatturaNelDBAsync(buffer, Nothing)
    End Sub
    
    Public Overloads Sub SalvaFatturaNelDBAsync(ByVal buffer() As Byte, ByVal userState As Object)
        If (Me.SalvaFatturaNelDBOperationCompleted Is Nothing) Then
            Me.SalvaFatturaNelDBOperationCompleted = AddressOf Me.OnSalvaFatturaNelDBOperationCompleted
        End If
        ' The buffer array is referenced rather than copied by this method, so the caller should
        ' not modify it until the Completed event fires.
        Me.InvokeAsync("SalvaFatturaNelDB", New Object() {buffer}, Me.SalvaFatturaNelDBOperationCompleted, userState)
    End Sub
    
    Private Sub OnSalvaFatturaNelDBOperationCompleted(ByVal arg As Object)
        If (Not (Me.SalvaFatturaNelDBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent SalvaFatturaNelDBCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends IDFattura and returns nothing. The parameter is IDFattura here, while
    ''' PrendiFatturaDalDB takes NumeroFattura, and each name is its element name on the wire.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CancellaFatturaDalDB", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub CancellaFatturaDalDB(ByVal IDFattura As String)
        Me.Invoke("CancellaFatturaDalDB", New Object() {IDFattura})
    End Sub
    
    Public Overloads Sub CancellaFatturaDalDBAsync(ByVal IDFattura As String)
        Me.CancellaFatturaDalDBAsync(IDFattura, Nothing)
    End Sub
    
    Public Overloads Sub CancellaFatturaDalDBAsync(ByVal IDFattura As String, ByVal userState As Object)
        If (Me.CancellaFatturaDalDBOperationCompleted Is Nothing) Then
            Me.CancellaFatturaDalDBOperationCompleted = AddressOf Me.OnCancellaFatturaDalDBOperationCompleted
        End If
        ' Uses the same pattern as the other void operations: the completion carries only Error,
        ' Cancelled and UserState.
        Me.InvokeAsync("CancellaFatturaDalDB", New Object() {IDFattura}, Me.CancellaFatturaDalDBOperationCompleted, userState)
    End Sub
    
    Private Sub OnCancellaFatturaDalDBOperationCompleted(ByVal arg As Object)
        If (Not (Me.CancellaFatturaDalDBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CancellaFatturaDalDBCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Two strings in the order codiceAttivazione, idSoftware, returning a TipoAttivazione. Element
    ''' 0 is converted with CType, which throws if the reply holds a different type.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/ControlloAcquistoSenzaRinnoviAnnuali", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ControlloAcquistoSenzaRinnoviAnnuali(ByVal codiceAttivazione As String, ByVal idSoftware As String) As TipoAttivazione
        Dim results() As Object = Me.Invoke("ControlloAcquistoSenzaRinnoviAnnuali", New Object() {codiceAttivazione, idSoftware})
        Return CType(results(0),TipoAttivazione)
    End Function
    
    Public Overloads Sub ControlloAcquistoSenzaRinnoviAnnualiAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String)
        Me.ControlloAcquistoSenzaRinnoviAnnualiAsync(codiceAttivazione, idSoftware, Nothing)
    End Sub
    
    Public Overloads Sub ControlloAcquistoSenzaRinnoviAnnualiAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal userState As Object)
        If (Me.ControlloAcquistoSenzaRinnoviAnnualiOperationCompleted Is Nothing) Then
            Me.ControlloAcquistoSenzaRinnoviAnnualiOperationCompleted = AddressOf Me.OnControlloAcquistoSenzaRinnoviAnnualiOperationCompleted
        End If
        ' The TipoAttivazione result arrives in the Completed event's arguments type, built from
        ' Results.
        Me.InvokeAsync("ControlloAcquistoSenzaRinnoviAnnuali", New Object() {codiceAttivazione, idSoftware}, Me.ControlloAcquistoSenzaRinnoviAnnualiOperationCompleted, userState)
    End Sub
    
    Private Sub OnControlloAcquistoSenzaRinnoviAnnualiOperationCompleted(ByVal arg As Object)
        If (Not (Me.ControlloAcquistoSenzaRinnoviAnnualiCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent ControlloAcquistoSenzaRinnoviAnnualiCompleted(Me, New ControlloAcquistoSenzaRinnoviAnnualiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Three values in the order codiceAttivazione, idSoftware, tipoAttivazioneCambio. The third
    ''' goes through the same serializer as the TipoAttivazione return of the previous operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/CambioTipoAttivazione", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub CambioTipoAttivazione(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal tipoAttivazioneCambio As TipoAttivazione)
        Me.Invoke("CambioTipoAttivazione", New Object() {codiceAttivazione, idSoftware, tipoAttivazioneCambio})
    End Sub
    
    Public Overloads Sub CambioTipoAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal tipoAttivazioneCambio As TipoAttivazione)
        Me.CambioTipoAttivazioneAsync(codiceAttivazione, idSoftware, tipoAttivazioneCambio, Nothing)
    End Sub
    
    Public Overloads Sub CambioTipoAttivazioneAsync(ByVal codiceAttivazione As String, ByVal idSoftware As String, ByVal tipoAttivazioneCambio As TipoAttivazione, ByVal userState As Object)
        If (Me.CambioTipoAttivazioneOperationCompleted Is Nothing) Then
            Me.CambioTipoAttivazioneOperationCompleted = AddressOf Me.OnCambioTipoAttivazioneOperationCompleted
        End If
        ' The order of the array must match the synchronous method's parameter order, or values
        ' would be sent under the wrong element names.
        Me.InvokeAsync("CambioTipoAttivazione", New Object() {codiceAttivazione, idSoftware, tipoAttivazioneCambio}, Me.CambioTipoAttivazioneOperationCompleted, userState)
    End Sub
    
    Private Sub OnCambioTipoAttivazioneOperationCompleted(ByVal arg As Object)
        If (Not (Me.CambioTipoAttivazioneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CambioTipoAttivazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Parameterless and Date-returning. The value is read from an XML dateTime; if the reply
    ''' carries a time zone offset, the serializer converts it to local time, so the Kind and hour
    ''' can differ from the service's own clock reading.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/DatadiSistema", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DatadiSistema() As Date
        Dim results() As Object = Me.Invoke("DatadiSistema", New Object(-1) {})
        ' A Nothing element 0 would convert to Date's default value rather than fail, so a missing
        ' reply is not detected here.
        Return CType(results(0),Date)
    End Function
    
    Public Overloads Sub DatadiSistemaAsync()
        Me.DatadiSistemaAsync(Nothing)
    End Sub
    
    Public Overloads Sub DatadiSistemaAsync(ByVal userState As Object)
        If (Me.DatadiSistemaOperationCompleted Is Nothing) Then
            Me.DatadiSistemaOperationCompleted = AddressOf Me.OnDatadiSistemaOperationCompleted
        End If
        ' Starts the parameterless call with a zero-length argument array, as the other
        ' parameterless operations do.
        Me.InvokeAsync("DatadiSistema", New Object(-1) {}, Me.DatadiSistemaOperationCompleted, userState)
    End Sub
    
    Private Sub OnDatadiSistemaOperationCompleted(ByVal arg As Object)
        If (Not (Me.DatadiSistemaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent DatadiSistemaCompleted(Me, New DatadiSistemaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends message and returns nothing. Because the synchronous form blocks and throws on
    ''' failure, using it in an error path can itself raise a second exception; the Async form
    ''' reports failures through the event instead.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/scriviLog", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub scriviLog(ByVal message As String)
        Me.Invoke("scriviLog", New Object() {message})
    End Sub
    
    Public Overloads Sub scriviLogAsync(ByVal message As String)
        Me.scriviLogAsync(message, Nothing)
    End Sub
    
    Public Overloads Sub scriviLogAsync(ByVal message As String, ByVal userState As Object)
        If (Me.scriviLogOperationCompleted Is Nothing) Then
            Me.scriviLogOperationCompleted = AddressOf Me.OnscriviLogOperationCompleted
        End If
        ' Returns at once. The log call then completes in the background, and its result is seen
        ' only by handlers of scriviLogCompleted.
        Me.InvokeAsync("scriviLog", New Object() {message}, Me.scriviLogOperationCompleted, userState)
    End Sub
    
    Private Sub OnscriviLogOperationCompleted(ByVal arg As Object)
        If (Not (Me.scriviLogCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent scriviLogCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends idSoftware and returns a DataSet, cast from element 0 like the other DataSet
    ''' operations.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://prinoro.org/NotificheAdmin", RequestNamespace:="http://prinoro.org/", ResponseNamespace:="http://prinoro.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function NotificheAdmin(ByVal idSoftware As String) As System.Data.DataSet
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
        ' The last operation follows the same lazy callback setup as all the others.
        Me.InvokeAsync("NotificheAdmin", New Object() {idSoftware}, Me.NotificheAdminOperationCompleted, userState)
    End Sub
    
    Private Sub OnNotificheAdminOperationCompleted(ByVal arg As Object)
        If (Not (Me.NotificheAdminCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent NotificheAdminCompleted(Me, New NotificheAdminCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Forwards to the base class, which cancels only the pending asynchronous call started with
    ''' the same userState object. That call's Completed event still fires, with Cancelled set to
    ''' True.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Decides what counts as a local endpoint for the credential rules in the constructor and the
    ''' Url setter. Example: host LOCALHOST with port 8080 gives True, since the host test ignores
    ''' case; the same host on port 80 gives False, and so does any other host on any port.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' The empty test compares references with String.Empty, not contents, so an empty string
        ' that is a different instance goes on to the Uri constructor.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' System.Uri throws UriFormatException for a relative or malformed string, so this check,
        ' and the constructor or Url setter that calls it, can throw before any state changes.
        Dim wsUri As System.Uri = New System.Uri(url)
        ' Only the host name localhost matches; a loopback IP address written as digits does not.
        ' The port test uses the port the Uri reports, which for a URL without an explicit port is
        ' the scheme default, so an http URL with no port never counts as local.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class
