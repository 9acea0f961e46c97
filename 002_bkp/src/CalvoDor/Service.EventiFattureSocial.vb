Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CalvoDor
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event MandaEmailRinnovoAnnualeCompleted As MandaEmailRinnovoAnnualeCompletedEventHandler
        
        '''<remarks/>
        Public Event PrendiFatturaDalDBCompleted As PrendiFatturaDalDBCompletedEventHandler
        
        '''<remarks/>
        Public Event TutteLeFatturePRINOROCompleted As TutteLeFatturePRINOROCompletedEventHandler
        
        '''<remarks/>
        Public Event SalvaFatturaNelDBCompleted As SalvaFatturaNelDBCompletedEventHandler
        
        '''<remarks/>
        Public Event CancellaFatturaDalDBCompleted As CancellaFatturaDalDBCompletedEventHandler
        
        '''<remarks/>
        Public Event ControlloAcquistoSenzaRinnoviAnnualiCompleted As ControlloAcquistoSenzaRinnoviAnnualiCompletedEventHandler
        
        '''<remarks/>
        Public Event CambioTipoAttivazioneCompleted As CambioTipoAttivazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event DatadiSistemaCompleted As DatadiSistemaCompletedEventHandler
        
        '''<remarks/>
        Public Event scriviLogCompleted As scriviLogCompletedEventHandler
        
        '''<remarks/>
        Public Event scriviLogAccessiSoftwareCompleted As scriviLogAccessiSoftwareCompletedEventHandler
        
        '''<remarks/>
        Public Event InviaMailPRINOROCompleted As InviaMailPRINOROCompletedEventHandler
        
        '''<remarks/>
        Public Event NotificheAdminCompleted As NotificheAdminCompletedEventHandler
        
        '''<remarks/>
        Public Event NotificheAdminIngleseCompleted As NotificheAdminIngleseCompletedEventHandler
        
        '''<remarks/>
        Public Event NotificheAdminSpagnoloCompleted As NotificheAdminSpagnoloCompletedEventHandler
        
        '''<remarks/>
        Public Event NotificheAdminFranceseCompleted As NotificheAdminFranceseCompletedEventHandler
        
        '''<remarks/>
        Public Event NotificheAdminTedescoCompleted As NotificheAdminTedescoCompletedEventHandler
        
        '''<remarks/>
        Public Event CreaSerialeCompleted As CreaSerialeCompletedEventHandler
        
        '''<remarks/>
        Public Event SocialLeggiPrimoLivelloCompleted As SocialLeggiPrimoLivelloCompletedEventHandler
        
        '''<remarks/>
        Public Event SocialLeggiSecondoLivelloCompleted As SocialLeggiSecondoLivelloCompletedEventHandler
        
        '''<remarks/>
        Public Event SocialScriviArgomentoPrimoLivelloCompleted As SocialScriviArgomentoPrimoLivelloCompletedEventHandler
        
        '''<remarks/>
        Public Event SocialScriviArgomentoSecondoLivelloCompleted As SocialScriviArgomentoSecondoLivelloCompletedEventHandler
        
    End Class
    
End Namespace
