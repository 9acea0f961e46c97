' Declares Service, a SOAP client that inherits SoapHttpClientProtocol under the ServiceSoap
' binding, together with its endpoint setup and its asynchronous completion plumbing. The
' constructor takes the endpoint from application settings. It switches on default credentials
' only when that endpoint is a local file-system service. The shadowed Url and
' UseDefaultCredentials properties share the useDefaultCredentialsSetExplicitly flag. That flag
' lets a caller's own credential choice survive later URL changes, while the automatic choice is
' undone once the URL moves off the local file system. Completion callbacks and public events are
' declared as matching pairs, one per operation name.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CalvoDor
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1055.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://prinoro.org/")>  _
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each field in this run is a SendOrPostCallback, a delegate that can be posted to a
        ''' SynchronizationContext. Together with the like-named public event declared further down,
        ''' it forms the completion pair for one operation.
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
        
        Private scriviLogAccessiSoftwareOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InviaMailPRINOROOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NotificheAdminOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NotificheAdminIngleseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NotificheAdminSpagnoloOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NotificheAdminFranceseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NotificheAdminTedescoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreaSerialeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SocialLeggiPrimoLivelloOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SocialLeggiSecondoLivelloOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SocialScriviArgomentoPrimoLivelloOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SocialScriviArgomentoSecondoLivelloOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SocialLeggiGalleryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LeggiAccountSkebbyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InviaMailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckSMTPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Tells whether UseDefaultCredentials reflects a caller's choice (True) or was only
        ''' switched on by the constructor for a local endpoint (False). The Url setter reads it to
        ''' decide whether that automatic choice may be undone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The order of steps matters here. The URL is assigned first, so the local-endpoint test
        ''' sees the configured value before the credential flag is settled.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me goes through the shadowed Url setter, not straight to the base
            ' property, so the credential-reset check in that setter also runs during
            ' construction.
            Me.Url = Global.bkp.My.MySettings.Default.bkp_CalvoDor_Service
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed UseDefaultCredentials setter, which marks the
                ' flag True as a side effect.
                Me.UseDefaultCredentials = true
                ' Must follow the previous line. Otherwise the flag would stay True, and a later
                ' move to a remote URL would keep default credentials on.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint, nothing was set automatically, so any credential
                ' setting the caller makes later is treated as their own and left alone by the Url
                ' setter.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing endpoints can also undo default credentials that
        ''' were only switched on automatically for a local service.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The condition reads MyBase.Url, the old value, before the new one is stored, so
                ' the order matters. For example, take a local old URL, a flag of False and a
                ' remote new value: all three tests pass and default credentials are turned off.
                ' If the caller had set UseDefaultCredentials to True, the flag is True and the
                ' credentials stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, bypassing the shadowed setter, so
                    ' the flag stays False and the reset does not count as a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The value is stored only after the old URL has been checked. Reversing these
                ' steps would compare the new URL against itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only so that every caller assignment is recorded as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this flag is True, no later Url change resets the credentials, since the
                ' Url setter's condition requires it to be False.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each public event pairs with the like-named callback field above. Subscribers attach a
        ''' handler of the matching delegate type to be notified when that operation completes.
        ''' </summary>
        Public Event InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompleted As InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompletedEventHandler
        
        Public Event InserisciCodiceAttivazioneCompleted As InserisciCodiceAttivazioneCompletedEventHandler
        
        Public Event InserisciSoftwareCompleted As InserisciSoftwareCompletedEventHandler
        
        Public Event cancellaSoftwareCompleted As cancellaSoftwareCompletedEventHandler
        
        Public Event LeggiUltimaVersioneSoftwareCompleted As LeggiUltimaVersioneSoftwareCompletedEventHandler
        
        Public Event IncrementaInstallazioniCompleted As IncrementaInstallazioniCompletedEventHandler
        
        Public Event LeggiUltimoLinkDownloadSoftwareCompleted As LeggiUltimoLinkDownloadSoftwareCompletedEventHandler
        
        Public Event aggiornaNomeSoftwareCompleted As aggiornaNomeSoftwareCompletedEventHandler
        
        Public Event aggiornaUltimaVersioneSoftwareCompleted As aggiornaUltimaVersioneSoftwareCompletedEventHandler
        
        ''' <summary>
        ''' This is the last of the completion events declared in this class. Its handler type
        ''' follows the same naming pattern as the others.
        ''' </summary>
        Public Event InserisciDatiClienteCompleted As InserisciDatiClienteCompletedEventHandler
        
    End Class
    
End Namespace
