Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CalvoDor

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://prinoro.org/")>
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Each field below holds the SendOrPostCallback for one web operation of this
        ''' SoapHttpClientProtocol client. It is a reference type, so it stays Nothing until
        ''' assigned. A SendOrPostCallback takes one Object state argument. When it is posted
        ''' through a SynchronizationContext, it runs on that context's thread, which in Windows
        ''' Forms is the UI thread. Handlers reached through it can therefore touch controls without
        ''' their own Invoke. Each field is named after its operation plus OperationCompleted,
        ''' matching the event named after the same operation plus Completed.
        ''' </summary>
        Private InserisciCodiceAttivazioneConImpostazioneGiorniTrialOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The field is an instance member, not Shared, so every Service object carries its own set
        ''' of callbacks. A value assigned on one object is never seen through another.
        ''' </summary>
        Private InserisciCodiceAttivazioneOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Private access covers every Partial Class Service declaration in the same assembly. Any
        ''' part of the class can assign or read this field, and code outside Service cannot reach
        ''' it.
        ''' </summary>
        Private InserisciSoftwareOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Visual Basic ignores case in names, so this lower-case field collides with any other
        ''' Service member spelled cancellaSoftwareOperationCompleted with different capitals, and
        ''' the compiler rejects such a duplicate declaration.
        ''' </summary>
        Private cancellaSoftwareOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Invoking the delegate while the field still holds Nothing throws NullReferenceException,
        ''' so any code that posts it must find it assigned first.
        ''' </summary>
        Private LeggiUltimaVersioneSoftwareOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' SendOrPostCallback is a Sub delegate with no return value. Anything the operation
        ''' produced has to travel inside its single Object state argument.
        ''' </summary>
        Private IncrementaInstallazioniOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The state argument is typed As Object, so a receiver that casts it to the wrong type
        ''' fails only at run time with InvalidCastException, never at compile time.
        ''' </summary>
        Private LeggiUltimoLinkDownloadSoftwareOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Assigning a delegate to the field with = replaces whatever it held. Keeping two targets
        ''' at once needs [Delegate].Combine, which builds a multicast delegate that calls both in
        ''' the order they were combined.
        ''' </summary>
        Private aggiornaNomeSoftwareOperationCompleted As System.Threading.SendOrPostCallback

        Private aggiornaUltimaVersioneSoftwareOperationCompleted As System.Threading.SendOrPostCallback

        Private InserisciDatiClienteOperationCompleted As System.Threading.SendOrPostCallback

        Private ProcediAdAttivazioneDefinitivaOperationCompleted As System.Threading.SendOrPostCallback

        Private ProcediAdAttivazioneTrialOperationCompleted As System.Threading.SendOrPostCallback

        Private ModificaPostazioniAbilitabiliAttiveOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' ControlloAttivazioneDefinitiva and ControlloAttivazioneTrial keep separate fields, so a
        ''' callback stored for ControlloAttivazioneDefinitiva never runs when
        ''' ControlloAttivazioneTrial completes.
        ''' </summary>
        Private ControlloAttivazioneDefinitivaOperationCompleted As System.Threading.SendOrPostCallback

        Private ControlloAttivazioneTrialOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' PostazioneAbilitateResidue and PostazioneAbilitateResidueTrial likewise hold independent
        ''' callbacks, and replacing one field leaves the other untouched.
        ''' </summary>
        Private PostazioneAbilitateResidueOperationCompleted As System.Threading.SendOrPostCallback

        Private PostazioneAbilitateResidueTrialOperationCompleted As System.Threading.SendOrPostCallback

        Private ControllaTutteLeAttivazioniOperationCompleted As System.Threading.SendOrPostCallback

        Private DataSetTabellaSoftwareOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' InserisciCodiceAttivazioneAnnuale has its own field, apart from
        ''' InserisciCodiceAttivazione and its GiorniTrial variant declared above, so the three are
        ''' wired independently.
        ''' </summary>
        Private InserisciCodiceAttivazioneAnnualeOperationCompleted As System.Threading.SendOrPostCallback

        Private ControllaAttivazioneOperationCompleted As System.Threading.SendOrPostCallback

        Private ControllaICodiciAttivazioneAnnualiAttivazioniOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Because names ignore case, IsAppEnabledOperationCompleted written with a capital
        ''' anywhere in Service refers to this same field rather than a new one.
        ''' </summary>
        Private isAppEnabledOperationCompleted As System.Threading.SendOrPostCallback

        Private ProcediAdCancellazioneDiUnAttivazioneOperationCompleted As System.Threading.SendOrPostCallback

        Private ControlloDurataTrialInNumeroGiorniOperationCompleted As System.Threading.SendOrPostCallback

        Private CreaChiaveAttivazioneCriptataDaPartitaIVAOperationCompleted As System.Threading.SendOrPostCallback

        Private MetodoDiDecripatazioneOperationCompleted As System.Threading.SendOrPostCallback

        Private MandaEmailAttivazioneTrialOperationCompleted As System.Threading.SendOrPostCallback

        Private CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneOperationCompleted As System.Threading.SendOrPostCallback

        Private MandaEmailRinnovoAnnualeOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The four Fattura fields, from PrendiFatturaDalDB to CancellaFatturaDalDB, are separate.
        ''' A completion of one Fattura operation reaches only its own callback.
        ''' </summary>
        Private PrendiFatturaDalDBOperationCompleted As System.Threading.SendOrPostCallback

        Private TutteLeFatturePRINOROOperationCompleted As System.Threading.SendOrPostCallback

        Private SalvaFatturaNelDBOperationCompleted As System.Threading.SendOrPostCallback

        Private CancellaFatturaDalDBOperationCompleted As System.Threading.SendOrPostCallback

        Private ControlloAcquistoSenzaRinnoviAnnualiOperationCompleted As System.Threading.SendOrPostCallback

        Private CambioTipoAttivazioneOperationCompleted As System.Threading.SendOrPostCallback

        Private DatadiSistemaOperationCompleted As System.Threading.SendOrPostCallback

        Private scriviLogOperationCompleted As System.Threading.SendOrPostCallback

        Private scriviLogAccessiSoftwareOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' InviaMailPRINORO and InviaMailPRINOROMarketing have separate callbacks and separate
        ''' events. A handler on one is never called when the other finishes.
        ''' </summary>
        Private InviaMailPRINOROOperationCompleted As System.Threading.SendOrPostCallback

        Private InviaMailPRINOROMarketingOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The base admin notification and its four language variants below are five distinct
        ''' operations. Each has its own callback and event, so code that waits on
        ''' NotificheAdminCompleted will not see an Inglese, Spagnolo, Francese or Tedesco call
        ''' finish.
        ''' </summary>
        Private NotificheAdminOperationCompleted As System.Threading.SendOrPostCallback

        Private NotificheAdminIngleseOperationCompleted As System.Threading.SendOrPostCallback

        Private NotificheAdminSpagnoloOperationCompleted As System.Threading.SendOrPostCallback

        Private NotificheAdminFranceseOperationCompleted As System.Threading.SendOrPostCallback

        Private NotificheAdminTedescoOperationCompleted As System.Threading.SendOrPostCallback

        Private CreaSerialeOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Each of the five Social fields belongs to exactly one operation, so none of
        ''' SocialLeggiPrimoLivello, SocialLeggiSecondoLivello, the two SocialScriviArgomento
        ''' operations or SocialLeggiGallery shares a callback with another.
        ''' </summary>
        Private SocialLeggiPrimoLivelloOperationCompleted As System.Threading.SendOrPostCallback

        Private SocialLeggiSecondoLivelloOperationCompleted As System.Threading.SendOrPostCallback

        Private SocialScriviArgomentoPrimoLivelloOperationCompleted As System.Threading.SendOrPostCallback

        Private SocialScriviArgomentoSecondoLivelloOperationCompleted As System.Threading.SendOrPostCallback

        Private SocialLeggiGalleryOperationCompleted As System.Threading.SendOrPostCallback

        Private LeggiAccountSkebbyOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' InviaMail, InviaMailConAllegato and InviaMailGetsiT each complete through their own
        ''' field. Listening for one of them does not cover the other two.
        ''' </summary>
        Private InviaMailOperationCompleted As System.Threading.SendOrPostCallback

        Private InviaMailConAllegatoOperationCompleted As System.Threading.SendOrPostCallback

        Private CheckSMTPOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' LeggiRappresentantiIxneTo, LeggiDocIxneTo and LeggiProdIxneTo each have one field, and
        ''' assigning one leaves the other two Nothing.
        ''' </summary>
        Private LeggiRappresentantiIxneToOperationCompleted As System.Threading.SendOrPostCallback

        Private LeggiDocIxneToOperationCompleted As System.Threading.SendOrPostCallback

        Private LeggiProdIxneToOperationCompleted As System.Threading.SendOrPostCallback

        Private LeggiRegistrazioniRappOperationCompleted As System.Threading.SendOrPostCallback

        Private LeggiFornitoriOperationCompleted As System.Threading.SendOrPostCallback

        Private ScriviRegRappOperationCompleted As System.Threading.SendOrPostCallback

        Private AggiornaRegRappOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The five restituisci fields from FasciaOraria to Listino are one per operation. Their
        ''' lower-case start means a capitalised spelling elsewhere in the class names the same
        ''' field.
        ''' </summary>
        Private restituisciFasciaOrariaOperationCompleted As System.Threading.SendOrPostCallback

        Private restituisciTrattamentiOperationCompleted As System.Threading.SendOrPostCallback

        Private restituisciCategorieTrattamentiOperationCompleted As System.Threading.SendOrPostCallback

        Private restituisciPrenotazioniOperationCompleted As System.Threading.SendOrPostCallback

        Private restituisciListinoOperationCompleted As System.Threading.SendOrPostCallback

        Private ScriviPrenotazioneOfflineOperationCompleted As System.Threading.SendOrPostCallback

        Private ScriviTrattamentoOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The four delete operations below each pair with a separate restituisci read and have
        ''' their own completion event. Code that must see all four deletions finish has to
        ''' subscribe to, and wait on, four events.
        ''' </summary>
        Private deleteTrattamentiPerSyncOperationCompleted As System.Threading.SendOrPostCallback

        Private deleteCategoriePerSyncOperationCompleted As System.Threading.SendOrPostCallback

        Private deleteListinoPerSyncOperationCompleted As System.Threading.SendOrPostCallback

        Private deleteFasciaOrariaPerSyncOperationCompleted As System.Threading.SendOrPostCallback

        Private setAppuntamentoGestitoOperationCompleted As System.Threading.SendOrPostCallback

        Private scriviTrattamentoBulkOperationCompleted As System.Threading.SendOrPostCallback

        Private ScriviAnagraficaOperationCompleted As System.Threading.SendOrPostCallback

        Private restituisciServizioBakOperationCompleted As System.Threading.SendOrPostCallback

        Private restituisciLogInviiMarketingOperationCompleted As System.Threading.SendOrPostCallback

        Private restituisciRubricaMarketingOperationCompleted As System.Threading.SendOrPostCallback

        Private ScriviLogMailMarketingOperationCompleted As System.Threading.SendOrPostCallback

        Private ScriviRubricaMailMarketingOperationCompleted As System.Threading.SendOrPostCallback

        Private restituisciValutazoiniOperationCompleted As System.Threading.SendOrPostCallback

        Private ScriviValutazioneOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The deleteValutazioni field is separate from the four PerSync delete fields above it, so
        ''' their callbacks are never shared.
        ''' </summary>
        Private deleteValutazioniOperationCompleted As System.Threading.SendOrPostCallback

        Private scriviValutazioneClienteOperationCompleted As System.Threading.SendOrPostCallback

        Private restituisciIdentityValutazoiniOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The StatoLavori fields are independent of one another, so storing a callback for
        ''' ScriviCodaStatoLavori does not cover setScrittoStatoLavori or
        ''' restituisciStatoLavoriAperti.
        ''' </summary>
        Private restituisciStatoLavoriApertiOperationCompleted As System.Threading.SendOrPostCallback

        Private setScrittoStatoLavoriOperationCompleted As System.Threading.SendOrPostCallback

        Private ScriviCodaStatoLavoriOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' RestituisciCorsistiAzienda and RestituisciTipologiaCorsi hold independent callbacks that
        ''' are assigned and invoked without reference to each other.
        ''' </summary>
        Private RestituisciCorsistiAziendaOperationCompleted As System.Threading.SendOrPostCallback

        Private RestituisciTipologiaCorsiOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' RestituisciRegistroCorsiAzienda and RestituisciRegistroCorsiAziendaDepurato are separate
        ''' operations with separate completions. A handler for one receives nothing from the other.
        ''' </summary>
        Private RestituisciRegistroCorsiAziendaOperationCompleted As System.Threading.SendOrPostCallback

        Private RestituisciRegistroCorsiAziendaDepuratoOperationCompleted As System.Threading.SendOrPostCallback

        Private RestituisciAziendeGestTOperationCompleted As System.Threading.SendOrPostCallback

        Private RestituisciConnStringOperationCompleted As System.Threading.SendOrPostCallback

        Private RunQueryPersOperationCompleted As System.Threading.SendOrPostCallback

        Private InviaMailGetsiTOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Boolean fields start as False. Until code assigns it, this flag reads as not set
        ''' explicitly.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        ''' <summary>
        ''' These events are declared with per-operation handler delegate types, so each handler
        ''' must match the signature of its own operation's delegate. In Visual Basic, RaiseEvent
        ''' with no subscribers does nothing, so a call that finishes while nobody listens produces
        ''' no error and no later delivery. Attach handlers before the call is started. One event
        ''' serves every outstanding call of its operation, so a handler may run once per call, in
        ''' completion order rather than start order.
        ''' </summary>
        Public Event InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompleted As InserisciCodiceAttivazioneConImpostazioneGiorniTrialCompletedEventHandler

        ''' <summary>
        ''' Outside Service these events can only be attached or detached, with AddHandler and
        ''' RemoveHandler or through a WithEvents variable and Handles. RaiseEvent is allowed only
        ''' inside the class, including its other partial parts.
        ''' </summary>
        Public Event InserisciCodiceAttivazioneCompleted As InserisciCodiceAttivazioneCompletedEventHandler

        ''' <summary>
        ''' For each event Visual Basic generates a hidden private delegate field named after the
        ''' event plus Event, here InserisciSoftwareCompletedEvent. No other member of Service may
        ''' take that name.
        ''' </summary>
        Public Event InserisciSoftwareCompleted As InserisciSoftwareCompletedEventHandler

        ''' <summary>
        ''' Because names ignore case, cancellaSoftwareCompleted and any member spelled
        ''' CancellaSoftwareCompleted would be the same declaration, which the compiler rejects as a
        ''' duplicate.
        ''' </summary>
        Public Event cancellaSoftwareCompleted As cancellaSoftwareCompletedEventHandler

        ''' <summary>
        ''' Handlers run in the order they were attached. Attaching the same handler twice makes it
        ''' run twice per completion, and each RemoveHandler takes off one copy.
        ''' </summary>
        Public Event LeggiUltimaVersioneSoftwareCompleted As LeggiUltimaVersioneSoftwareCompletedEventHandler

        ''' <summary>
        ''' If a handler throws, the raise stops there. Handlers attached after it do not run for
        ''' that completion, and the exception passes to the code that raised the event.
        ''' </summary>
        Public Event IncrementaInstallazioniCompleted As IncrementaInstallazioniCompletedEventHandler

        ''' <summary>
        ''' RemoveHandler with a handler that is not attached does nothing and raises no error, so a
        ''' second detach of the same handler has no effect.
        ''' </summary>
        Public Event LeggiUltimoLinkDownloadSoftwareCompleted As LeggiUltimoLinkDownloadSoftwareCompletedEventHandler

        ''' <summary>
        ''' The events are instance members, so a handler attached to one Service object is not
        ''' called for operations run through a different Service object.
        ''' </summary>
        Public Event aggiornaNomeSoftwareCompleted As aggiornaNomeSoftwareCompletedEventHandler

        ''' <summary>
        ''' An attached handler keeps its target object reachable for as long as this Service object
        ''' is reachable. A short-lived listener therefore stays in memory until it is detached or
        ''' the client itself becomes unreachable.
        ''' </summary>
        Public Event aggiornaUltimaVersioneSoftwareCompleted As aggiornaUltimaVersioneSoftwareCompletedEventHandler

        ''' <summary>
        ''' Relaxed delegate conversion in Visual Basic lets AddHandler or Handles accept a Sub with
        ''' no parameters, for a listener that needs only to learn that InserisciDatiCliente
        ''' finished.
        ''' </summary>
        Public Event InserisciDatiClienteCompleted As InserisciDatiClienteCompletedEventHandler

        ''' <summary>
        ''' ProcediAdAttivazioneDefinitiva and ProcediAdAttivazioneTrial raise separate events, so a
        ''' listener for one learns nothing when the other completes.
        ''' </summary>
        Public Event ProcediAdAttivazioneDefinitivaCompleted As ProcediAdAttivazioneDefinitivaCompletedEventHandler

        Public Event ProcediAdAttivazioneTrialCompleted As ProcediAdAttivazioneTrialCompletedEventHandler

        ''' <summary>
        ''' When a WithEvents variable holding a Service is assigned a new object, its Handles
        ''' methods are detached from the old object and attached to the new one automatically.
        ''' Handlers added with AddHandler are not moved.
        ''' </summary>
        Public Event ModificaPostazioniAbilitabiliAttiveCompleted As ModificaPostazioniAbilitabiliAttiveCompletedEventHandler

        Public Event ControlloAttivazioneDefinitivaCompleted As ControlloAttivazioneDefinitivaCompletedEventHandler

        Public Event ControlloAttivazioneTrialCompleted As ControlloAttivazioneTrialCompletedEventHandler

        ''' <summary>
        ''' One Sub can handle PostazioneAbilitateResidueCompleted and
        ''' PostazioneAbilitateResidueTrialCompleted in a single Handles clause only if its
        ''' parameters fit both delegate types.
        ''' </summary>
        Public Event PostazioneAbilitateResidueCompleted As PostazioneAbilitateResidueCompletedEventHandler

        Public Event PostazioneAbilitateResidueTrialCompleted As PostazioneAbilitateResidueTrialCompletedEventHandler

        Public Event ControllaTutteLeAttivazioniCompleted As ControllaTutteLeAttivazioniCompletedEventHandler

        Public Event DataSetTabellaSoftwareCompleted As DataSetTabellaSoftwareCompletedEventHandler

        ''' <summary>
        ''' InserisciCodiceAttivazioneAnnualeCompleted, ControllaAttivazioneCompleted and
        ''' ControllaICodiciAttivazioneAnnualiAttivazioniCompleted are three independent events, and
        ''' a handler must be attached to each one the caller needs.
        ''' </summary>
        Public Event InserisciCodiceAttivazioneAnnualeCompleted As InserisciCodiceAttivazioneAnnualeCompletedEventHandler

        Public Event ControllaAttivazioneCompleted As ControllaAttivazioneCompletedEventHandler

        Public Event ControllaICodiciAttivazioneAnnualiAttivazioniCompleted As ControllaICodiciAttivazioneAnnualiAttivazioniCompletedEventHandler

        ''' <summary>
        ''' isAppEnabledCompleted is separate from the activation check events around it. Listening
        ''' to ControllaAttivazioneCompleted does not report this operation.
        ''' </summary>
        Public Event isAppEnabledCompleted As isAppEnabledCompletedEventHandler

        Public Event ProcediAdCancellazioneDiUnAttivazioneCompleted As ProcediAdCancellazioneDiUnAttivazioneCompletedEventHandler

        Public Event ControlloDurataTrialInNumeroGiorniCompleted As ControlloDurataTrialInNumeroGiorniCompletedEventHandler

        ''' <summary>
        ''' CreaChiaveAttivazioneCriptataDaPartitaIVA and MetodoDiDecripatazione each report through
        ''' their own event. Running the two in sequence means waiting for the first event before
        ''' starting the second.
        ''' </summary>
        Public Event CreaChiaveAttivazioneCriptataDaPartitaIVACompleted As CreaChiaveAttivazioneCriptataDaPartitaIVACompletedEventHandler

        Public Event MetodoDiDecripatazioneCompleted As MetodoDiDecripatazioneCompletedEventHandler

        ''' <summary>
        ''' MandaEmailAttivazioneTrialCompleted and MandaEmailRinnovoAnnualeCompleted are separate
        ''' events, and listening to one does not report the other.
        ''' </summary>
        Public Event MandaEmailAttivazioneTrialCompleted As MandaEmailAttivazioneTrialCompletedEventHandler

        Public Event CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompleted As CreaCodiceAttivazioneAnnualeDaCodiceAttivazioneCompletedEventHandler

        Public Event MandaEmailRinnovoAnnualeCompleted As MandaEmailRinnovoAnnualeCompletedEventHandler

        ''' <summary>
        ''' The four Fattura events are each raised only for their own operation. A sequence of
        ''' these calls must wait on each event in turn, since a finished SalvaFatturaNelDB does not
        ''' raise PrendiFatturaDalDBCompleted.
        ''' </summary>
        Public Event PrendiFatturaDalDBCompleted As PrendiFatturaDalDBCompletedEventHandler

        Public Event TutteLeFatturePRINOROCompleted As TutteLeFatturePRINOROCompletedEventHandler

        Public Event SalvaFatturaNelDBCompleted As SalvaFatturaNelDBCompletedEventHandler

        Public Event CancellaFatturaDalDBCompleted As CancellaFatturaDalDBCompletedEventHandler

        Public Event ControlloAcquistoSenzaRinnoviAnnualiCompleted As ControlloAcquistoSenzaRinnoviAnnualiCompletedEventHandler

        Public Event CambioTipoAttivazioneCompleted As CambioTipoAttivazioneCompletedEventHandler

        Public Event DatadiSistemaCompleted As DatadiSistemaCompletedEventHandler

        ''' <summary>
        ''' scriviLogCompleted and scriviLogAccessiSoftwareCompleted are independent. Their
        ''' lower-case start also means capitalised spellings name these same events.
        ''' </summary>
        Public Event scriviLogCompleted As scriviLogCompletedEventHandler

        Public Event scriviLogAccessiSoftwareCompleted As scriviLogAccessiSoftwareCompletedEventHandler

        Public Event InviaMailPRINOROCompleted As InviaMailPRINOROCompletedEventHandler

        Public Event InviaMailPRINOROMarketingCompleted As InviaMailPRINOROMarketingCompletedEventHandler

        Public Event NotificheAdminCompleted As NotificheAdminCompletedEventHandler

        Public Event NotificheAdminIngleseCompleted As NotificheAdminIngleseCompletedEventHandler

        Public Event NotificheAdminSpagnoloCompleted As NotificheAdminSpagnoloCompletedEventHandler

        Public Event NotificheAdminFranceseCompleted As NotificheAdminFranceseCompletedEventHandler

        Public Event NotificheAdminTedescoCompleted As NotificheAdminTedescoCompletedEventHandler

        Public Event CreaSerialeCompleted As CreaSerialeCompletedEventHandler

        ''' <summary>
        ''' There is no combined event for the five Social operations. Code must attach to each
        ''' Social event whose completion it needs.
        ''' </summary>
        Public Event SocialLeggiPrimoLivelloCompleted As SocialLeggiPrimoLivelloCompletedEventHandler

        Public Event SocialLeggiSecondoLivelloCompleted As SocialLeggiSecondoLivelloCompletedEventHandler

        Public Event SocialScriviArgomentoPrimoLivelloCompleted As SocialScriviArgomentoPrimoLivelloCompletedEventHandler

        Public Event SocialScriviArgomentoSecondoLivelloCompleted As SocialScriviArgomentoSecondoLivelloCompletedEventHandler

        Public Event SocialLeggiGalleryCompleted As SocialLeggiGalleryCompletedEventHandler

        Public Event LeggiAccountSkebbyCompleted As LeggiAccountSkebbyCompletedEventHandler

        Public Event InviaMailCompleted As InviaMailCompletedEventHandler

        Public Event InviaMailConAllegatoCompleted As InviaMailConAllegatoCompletedEventHandler

        ''' <summary>
        ''' CheckSMTPCompleted is separate from the InviaMail events around it, so a listener on
        ''' InviaMailCompleted is not told when CheckSMTP finishes.
        ''' </summary>
        Public Event CheckSMTPCompleted As CheckSMTPCompletedEventHandler

        ''' <summary>
        ''' The three IxneTo events report independently. Code that needs LeggiRappresentantiIxneTo,
        ''' LeggiDocIxneTo and LeggiProdIxneTo all finished must count the three completions itself.
        ''' </summary>
        Public Event LeggiRappresentantiIxneToCompleted As LeggiRappresentantiIxneToCompletedEventHandler

        Public Event LeggiDocIxneToCompleted As LeggiDocIxneToCompletedEventHandler

        Public Event LeggiProdIxneToCompleted As LeggiProdIxneToCompletedEventHandler

        Public Event LeggiRegistrazioniRappCompleted As LeggiRegistrazioniRappCompletedEventHandler

        Public Event LeggiFornitoriCompleted As LeggiFornitoriCompletedEventHandler

        ''' <summary>
        ''' ScriviRegRappCompleted and AggiornaRegRappCompleted are distinct, so a handler attached
        ''' for one of these calls will not fire for the other.
        ''' </summary>
        Public Event ScriviRegRappCompleted As ScriviRegRappCompletedEventHandler

        Public Event AggiornaRegRappCompleted As AggiornaRegRappCompletedEventHandler

        ''' <summary>
        ''' restituisciFasciaOraria, restituisciTrattamenti, restituisciCategorieTrattamenti,
        ''' restituisciPrenotazioni and restituisciListino each raise their own event. Code that
        ''' needs several of their results has to join them itself.
        ''' </summary>
        Public Event restituisciFasciaOrariaCompleted As restituisciFasciaOrariaCompletedEventHandler

        Public Event restituisciTrattamentiCompleted As restituisciTrattamentiCompletedEventHandler

        Public Event restituisciCategorieTrattamentiCompleted As restituisciCategorieTrattamentiCompletedEventHandler

        Public Event restituisciPrenotazioniCompleted As restituisciPrenotazioniCompletedEventHandler

        Public Event restituisciListinoCompleted As restituisciListinoCompletedEventHandler

        ''' <summary>
        ''' ScriviPrenotazioneOfflineCompleted, ScriviTrattamentoCompleted and
        ''' scriviTrattamentoBulkCompleted are raised independently. Finishing the bulk write does
        ''' not raise the single-item event.
        ''' </summary>
        Public Event ScriviPrenotazioneOfflineCompleted As ScriviPrenotazioneOfflineCompletedEventHandler

        Public Event ScriviTrattamentoCompleted As ScriviTrattamentoCompletedEventHandler

        Public Event deleteTrattamentiPerSyncCompleted As deleteTrattamentiPerSyncCompletedEventHandler

        Public Event deleteCategoriePerSyncCompleted As deleteCategoriePerSyncCompletedEventHandler

        Public Event deleteListinoPerSyncCompleted As deleteListinoPerSyncCompletedEventHandler

        Public Event deleteFasciaOrariaPerSyncCompleted As deleteFasciaOrariaPerSyncCompletedEventHandler

        Public Event setAppuntamentoGestitoCompleted As setAppuntamentoGestitoCompletedEventHandler

        Public Event scriviTrattamentoBulkCompleted As scriviTrattamentoBulkCompletedEventHandler

        Public Event ScriviAnagraficaCompleted As ScriviAnagraficaCompletedEventHandler

        Public Event restituisciServizioBakCompleted As restituisciServizioBakCompletedEventHandler

        ''' <summary>
        ''' restituisciLogInviiMarketingCompleted and restituisciRubricaMarketingCompleted share no
        ''' event with the ScriviLogMailMarketing and ScriviRubricaMailMarketing operations declared
        ''' after them.
        ''' </summary>
        Public Event restituisciLogInviiMarketingCompleted As restituisciLogInviiMarketingCompletedEventHandler

        Public Event restituisciRubricaMarketingCompleted As restituisciRubricaMarketingCompletedEventHandler

        ''' <summary>
        ''' ScriviLogMailMarketingCompleted and ScriviRubricaMailMarketingCompleted are raised
        ''' separately, so code that depends on both has to wait on both.
        ''' </summary>
        Public Event ScriviLogMailMarketingCompleted As ScriviLogMailMarketingCompletedEventHandler

        Public Event ScriviRubricaMailMarketingCompleted As ScriviRubricaMailMarketingCompletedEventHandler

        ''' <summary>
        ''' The reviews group has six events, three of them writes. ScriviValutazioneCompleted and
        ''' scriviValutazioneClienteCompleted are distinct, so a handler must pick the one matching
        ''' the call that was made.
        ''' </summary>
        Public Event restituisciValutazoiniCompleted As restituisciValutazoiniCompletedEventHandler

        Public Event ScriviValutazioneCompleted As ScriviValutazioneCompletedEventHandler

        ''' <summary>
        ''' deleteValutazioniCompleted is raised only for deleteValutazioni, never for the PerSync
        ''' delete events declared above it.
        ''' </summary>
        Public Event deleteValutazioniCompleted As deleteValutazioniCompletedEventHandler

        Public Event scriviValutazioneClienteCompleted As scriviValutazioneClienteCompletedEventHandler

        ''' <summary>
        ''' restituisciIdentityValutazoiniCompleted is distinct from
        ''' restituisciValutazoiniCompleted, even though the two names share most of their letters.
        ''' </summary>
        Public Event restituisciIdentityValutazoiniCompleted As restituisciIdentityValutazoiniCompletedEventHandler

        ''' <summary>
        ''' restituisciStatoLavoriAperti, setScrittoStatoLavori and ScriviCodaStatoLavori complete
        ''' separately. When a read, a mark and a queue write are chained, each step must wait on
        ''' its own event before the next starts.
        ''' </summary>
        Public Event restituisciStatoLavoriApertiCompleted As restituisciStatoLavoriApertiCompletedEventHandler

        Public Event setScrittoStatoLavoriCompleted As setScrittoStatoLavoriCompletedEventHandler

        Public Event ScriviCodaStatoLavoriCompleted As ScriviCodaStatoLavoriCompletedEventHandler

        Public Event RestituisciCorsistiAziendaCompleted As RestituisciCorsistiAziendaCompletedEventHandler

        Public Event RestituisciTipologiaCorsiCompleted As RestituisciTipologiaCorsiCompletedEventHandler

        Public Event RestituisciRegistroCorsiAziendaCompleted As RestituisciRegistroCorsiAziendaCompletedEventHandler

        Public Event RestituisciRegistroCorsiAziendaDepuratoCompleted As RestituisciRegistroCorsiAziendaDepuratoCompletedEventHandler

        Public Event RestituisciAziendeGestTCompleted As RestituisciAziendeGestTCompletedEventHandler

        Public Event RestituisciConnStringCompleted As RestituisciConnStringCompletedEventHandler

        Public Event RunQueryPersCompleted As RunQueryPersCompletedEventHandler

        ''' <summary>
        ''' A Handles clause can name this event only on a variable declared WithEvents of type
        ''' Service. An ordinary variable needs AddHandler to attach a handler.
        ''' </summary>
        Public Event InviaMailGetsiTCompleted As InviaMailGetsiTCompletedEventHandler

    End Class

End Namespace
