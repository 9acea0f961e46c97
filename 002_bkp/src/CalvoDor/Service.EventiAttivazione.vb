' Declares public events on a partial SOAP HTTP client class: one per service operation, each
' typed by its own handler delegate. Option Strict Off permits implicit narrowing conversions and
' late binding in this part. In Visual Basic, these events can only be raised by RaiseEvent inside
' the Service class, including its other partial parts.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CalvoDor
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callers attach handlers with AddHandler or a WithEvents field; RaiseEvent on an event
        ''' with no handlers does nothing.
        ''' </summary>
        Public Event ProcediAdAttivazioneDefinitivaCompleted As ProcediAdAttivazioneDefinitivaCompletedEventHandler
        
        Public Event ProcediAdAttivazioneTrialCompleted As ProcediAdAttivazioneTrialCompletedEventHandler
        
        Public Event ModificaPostazioniAbilitabiliAttiveCompleted As ModificaPostazioniAbilitabiliAttiveCompletedEventHandler
        
        Public Event ControlloAttivazioneDefinitivaCompleted As ControlloAttivazioneDefinitivaCompletedEventHandler
        
        Public Event ControlloAttivazioneTrialCompleted As ControlloAttivazioneTrialCompletedEventHandler
        
        Public Event PostazioneAbilitateResidueCompleted As PostazioneAbilitateResidueCompletedEventHandler
        
        Public Event PostazioneAbilitateResidueTrialCompleted As PostazioneAbilitateResidueTrialCompletedEventHandler
        
        Public Event ControllaTutteLeAttivazioniCompleted As ControllaTutteLeAttivazioniCompletedEventHandler
        
        Public Event DataSetTabellaSoftwareCompleted As DataSetTabellaSoftwareCompletedEventHandler
        
        Public Event InserisciCodiceAttivazioneAnnualeCompleted As InserisciCodiceAttivazioneAnnualeCompletedEventHandler
        
        Public Event ControllaAttivazioneCompleted As ControllaAttivazioneCompletedEventHandler
        
        Public Event ControllaICodiciAttivazioneAnnualiAttivazioniCompleted As ControllaICodiciAttivazioneAnnualiAttivazioniCompletedEventHandler
        
        Public Event ProcediAdCancellazioneDiUnAttivazioneCompleted As ProcediAdCancellazioneDiUnAttivazioneCompletedEventHandler
        
        Public Event ControlloDurataTrialInNumeroGiorniCompleted As ControlloDurataTrialInNumeroGiorniCompletedEventHandler
        
        ''' <summary>
        ''' Each delegate type fixes the arguments a handler receives, so changing one breaks every
        ''' subscriber compiled against it.
        ''' </summary>
        Public Event CreaChiaveAttivazioneCriptataDaPartitaIVACompleted As CreaChiaveAttivazioneCriptataDaPartitaIVACompletedEventHandler
        
        Public Event MetodoDiDecripatazioneCompleted As MetodoDiDecripatazioneCompletedEventHandler
        
        Public Event MandaEmailAttivazioneTrialCompleted As MandaEmailAttivazioneTrialCompletedEventHandler
        
        ''' <summary>
        ''' Being Partial, this class merges with other Service declarations in CalvoDor at compile
        ''' time, so no event name here may clash with a member of another part.
        ''' </summary>
        Public Event CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompleted As CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompletedEventHandler
        
    End Class
    
End Namespace
