' Works out which paid add-ons are enabled. Encrypted entries from a file named sub, beside the
' executable, are matched against add-on records kept either under the current user's registry key
' Software\IxneTo_Premium or in a file add-on.ns in the same folder. LoadPremiumSub first needs a
' processor marker that checkProcessorId can find, which scriviProcessorID writes. It then turns
' each line of sub into one flag through VerificaSeAttivo and ConvertForMatch, and finishes by
' applying dependent flags and the package tiers in LockPacchetti. FilldtUnlock builds a
' code-to-description table, which returnDtForView, moduloToDescription and moduloToCod read, so
' it has to run before any of them. Option Compare Text makes string comparisons with = and <> in
' this file ignore case, and that includes every record match.
Option Compare Text
Imports Microsoft.Win32

''' <summary>
''' Holds the on/off state of every paid add-on for this installation. Every flag starts False and
''' is only set True by LoadPremiumSub and LockPacchetti; nothing here clears one again.
''' VerificaSeAttivo and checkProcessorId choose between the registry and the add-on.ns file using
''' ModuloAccesso.LockPremium.IxneTo_USB, not this instance's own flag.
''' </summary>
Public Class Premium
    ''' <summary>
    ''' Lookup table from a four-character unlock code to a description and a product code. It has
    ''' no columns at all until FilldtUnlock runs, so every lookup against it must come after that
    ''' call.
    ''' </summary>
    Public dtUnlock As New DataTable
    Public addonactivated As Boolean = False

    ''' <summary>
    ''' Each flag gets its value by position from the sub file in LoadPremiumSub, whose read order
    ''' differs from this declaration order (moduloValoreDelVenduto, for instance, is read before
    ''' moduloEsportaClienti). A new flag must therefore be added there at the line its entry
    ''' occupies in the file, not at the end of this list.
    ''' </summary>
    Public Property Stanze_Personale As Boolean
    Public Property Upgrade_Calendar As Boolean
    Public Property Incassi As Boolean
    Public Property Analisi_Operatrici As Boolean
    Public Property IxneTo_USB As Boolean
    Public Property IxneTo_Cloud As Boolean
    Public Property Fatturazione As Boolean
    Public Property Scontrini As Boolean
    Public Property Fatture_Passive As Boolean
    Public Property SMS_Mail As Boolean
    Public Property Pren_Online As Boolean
    Public Property Backup_USB As Boolean
    Public Property Backup_Cloud As Boolean
    Public Property Storico_Magazzino As Boolean
    Public Property Logo As Boolean
    Public Property StampaAppuntamenti As Boolean
    Public Property PrimaNota As Boolean
    Public Property Quadratura As Boolean
    Public Property Punti As Boolean
    Public Property RiepilogoAppCl As Boolean
    Public Property Marketing_cliente As Boolean
    Public Property PortaAmico As Boolean
    Public Property StampaScontrinoFiscale As Boolean
    Public Property AllowMultiApp As Boolean
    Public Property ModuloPausaPranzo As Boolean
    Public Property ModuloTurni As Boolean
    Public Property ImportaExcel As Boolean
    Public Property PromemoriaAppuntamenti As Boolean
    Public Property moduloGestioneAvvClienti As Boolean
    Public Property moduloCoupon As Boolean
    Public Property moduloMagazzAvanazato As Boolean
    Public Property moduloRegali As Boolean
    Public Property moduloBorsellinoX As Boolean
    Public Property moduloBorsellinoY As Boolean
    Public Property moduloSchedaCliente As Boolean
    Public Property modulovistaSett As Boolean
    Public Property moduloPunti2 As Boolean
    Public Property moduloInsAppCont As Boolean
    Public Property moduloDimagrimento As Boolean
    Public Property moduloFrienPay As Boolean
    Public Property NascondiModuliAggiuntivi As Boolean
    Public Property moduloSpostaAppContigui As Boolean
    Public Property moduloInserisciCostiShortcut As Boolean
    Public Property moduloScontoFissoCliente As Boolean
    Public Property moduloServer As Boolean
    Public Property moduloSmsGateway As Boolean
    Public Property moduloColoreTrattamento As Boolean
    Public Property moduloAnalisiIncassi As Boolean
    Public Property moduloReportisticaPresenze As Boolean
    Public Property moduloanalisiCampagna As Boolean
    Public Property moduloFiltriAggiuntivi As Boolean
    Public Property moduloPrenotazioneOffline As Boolean
    Public Property moduloEsportaClienti As Boolean
    Public Property moduloBackupCloud As Boolean
    Public Property moduloListinoOnline As Boolean
    Public Property moduloPrenotazioniMassive As Boolean
    Public Property moduloCabinaPredefinita As Boolean
    Public Property moduloPlusMacchinari As Boolean
    Public Property moduloStampaIncassi As Boolean
    Public Property moduloClonaRigaInc As Boolean
    Public Property moduloGestioneVendutoProd As Boolean
    Public Property moduloIncentivi As Boolean
    Public Property moduloValutazioneOperatore As Boolean
    Public Property moduloClienteNonPresentato As Boolean
    Public Property moduloAllertaImpegni As Boolean
    Public Property moduloFattureAttive As Boolean
    Public Property moduloAssociaTrattamentoAdOperatore As Boolean
    Public Property moduloInvertiClienteCombo As Boolean
    Public Property moduloScontoMax As Boolean
    Public Property moduloSemaforo As Boolean
    Public Property moduloGestioneMultiCentro As Boolean
    Public Property moduloAndamentoAppuntamenti As Boolean
    Public Property moduloFiches As Boolean
    Public Property moduloNotificaMail As Boolean
    Public Property moduloArriviDiretti As Boolean
    Public Property moduloFidelityCard As Boolean
    Public Property moduloValoreDelVenduto As Boolean
    Public Property moduloPagamentiCliente As Boolean
    Public Property moduloGestioneCabine As Boolean
    Public Property moduloGestioneMultiUtenza As Boolean
    Public Property moduloGestioneMagazzino As Boolean
    Public Property moduloTrialMacchinari As Boolean
    Public Property moduloStampaPlanner As Boolean
    Public Property moduloPistola As Boolean
    Public Property moduloImportaClienti As Boolean
    Public Property moduloStampaGestPag As Boolean
    Public Property moduloGDPR As Boolean
    Public Property moduloIncNoApp As Boolean
    Public Property moduloScontrNonFisc As Boolean
    Public Property moduloProdottiConsigliati As Boolean
    Public Property moduloColoreCliente As Boolean
    Public Property moduloFatturazioneElettronica As Boolean
    Public Property moduloPreventivi As Boolean
    Public Property moduloPuliziaDati As Boolean
    Public Property moduloColorByTipoTrattamento As Boolean
    Public Property moduloChiusuraAppuntamenti As Boolean
    Public Property moduloRivenditore As Boolean
    Public Property gdprConFirma As Boolean
    Public Property moduloCassaAutomatica As Boolean
    Public Property moduloGoogleCalendar As Boolean
    ''' <summary>
    ''' These three package flags are tiers. LockPacchetti makes Top imply Middle and Middle imply
    ''' Basic, and each tier then switches on its own group of modules.
    ''' </summary>
    Public Property moduloPacchettoBasic As Boolean
    Public Property moduloPacchettoMiddle As Boolean
    Public Property moduloPacchettoTop As Boolean
    ''' <summary>
    ''' One encryptor shared by all matching in this class, so stored records and freshly computed
    ''' ones are produced the same way.
    ''' </summary>
    Dim crypt As New Criptazione

    ''' <summary>
    ''' When checkProcessorId fails, this returns before any flag is assigned, so the flags keep
    ''' whatever values they already had (False on a new instance).
    ''' </summary>
    Public Sub LoadPremiumSub()
        If checkProcessorId() = False Then Exit Sub
        ' Each line of sub is one encrypted add-on entry. The Nth ReadLine feeds the Nth
        ' assignment below, so inserting, removing or reordering a line in either the file or this
        ' list shifts every later flag onto the wrong entry.
        Dim sr As New IO.StreamReader(Application.StartupPath & "\sub")
        Stanze_Personale = VerificaSeAttivo(sr.ReadLine)
        Upgrade_Calendar = VerificaSeAttivo(sr.ReadLine)
        Incassi = VerificaSeAttivo(sr.ReadLine)
        Analisi_Operatrici = VerificaSeAttivo(sr.ReadLine)
        IxneTo_USB = VerificaSeAttivo(sr.ReadLine)
        IxneTo_Cloud = VerificaSeAttivo(sr.ReadLine)
        Fatturazione = VerificaSeAttivo(sr.ReadLine)
        Scontrini = VerificaSeAttivo(sr.ReadLine)
        Fatture_Passive = VerificaSeAttivo(sr.ReadLine)
        SMS_Mail = VerificaSeAttivo(sr.ReadLine)
        Pren_Online = VerificaSeAttivo(sr.ReadLine)
        Backup_USB = VerificaSeAttivo(sr.ReadLine)
        Backup_Cloud = VerificaSeAttivo(sr.ReadLine)
        Storico_Magazzino = VerificaSeAttivo(sr.ReadLine)
        Logo = VerificaSeAttivo(sr.ReadLine)
        StampaAppuntamenti = VerificaSeAttivo(sr.ReadLine)
        PrimaNota = VerificaSeAttivo(sr.ReadLine)
        Quadratura = VerificaSeAttivo(sr.ReadLine)
        Punti = VerificaSeAttivo(sr.ReadLine)
        RiepilogoAppCl = VerificaSeAttivo(sr.ReadLine)
        Marketing_cliente = VerificaSeAttivo(sr.ReadLine)
        PortaAmico = VerificaSeAttivo(sr.ReadLine)
        StampaScontrinoFiscale = VerificaSeAttivo(sr.ReadLine)
        AllowMultiApp = VerificaSeAttivo(sr.ReadLine)
        ModuloPausaPranzo = VerificaSeAttivo(sr.ReadLine)
        ModuloTurni = VerificaSeAttivo(sr.ReadLine)
        ImportaExcel = VerificaSeAttivo(sr.ReadLine)
        PromemoriaAppuntamenti = VerificaSeAttivo(sr.ReadLine)
        moduloGestioneAvvClienti = VerificaSeAttivo(sr.ReadLine)
        moduloCoupon = VerificaSeAttivo(sr.ReadLine)
        moduloMagazzAvanazato = VerificaSeAttivo(sr.ReadLine)
        moduloRegali = VerificaSeAttivo(sr.ReadLine)
        moduloBorsellinoX = VerificaSeAttivo(sr.ReadLine)
        moduloBorsellinoY = VerificaSeAttivo(sr.ReadLine)
        moduloSchedaCliente = VerificaSeAttivo(sr.ReadLine)
        modulovistaSett = VerificaSeAttivo(sr.ReadLine)
        moduloPunti2 = VerificaSeAttivo(sr.ReadLine)
        moduloInsAppCont = VerificaSeAttivo(sr.ReadLine)
        moduloDimagrimento = VerificaSeAttivo(sr.ReadLine)
        moduloFrienPay = VerificaSeAttivo(sr.ReadLine)
        NascondiModuliAggiuntivi = VerificaSeAttivo(sr.ReadLine)
        moduloSpostaAppContigui = VerificaSeAttivo(sr.ReadLine)
        moduloInserisciCostiShortcut = VerificaSeAttivo(sr.ReadLine)
        moduloScontoFissoCliente = VerificaSeAttivo(sr.ReadLine)
        moduloServer = VerificaSeAttivo(sr.ReadLine)
        moduloSmsGateway = VerificaSeAttivo(sr.ReadLine)
        moduloColoreTrattamento = VerificaSeAttivo(sr.ReadLine)
        moduloAnalisiIncassi = VerificaSeAttivo(sr.ReadLine)
        moduloReportisticaPresenze = VerificaSeAttivo(sr.ReadLine)
        moduloanalisiCampagna = VerificaSeAttivo(sr.ReadLine)
        moduloFiltriAggiuntivi = VerificaSeAttivo(sr.ReadLine)
        moduloPrenotazioneOffline = VerificaSeAttivo(sr.ReadLine)
        moduloValoreDelVenduto = VerificaSeAttivo(sr.ReadLine)
        moduloPagamentiCliente = VerificaSeAttivo(sr.ReadLine)
        moduloGestioneCabine = VerificaSeAttivo(sr.ReadLine)
        moduloGestioneMultiUtenza = VerificaSeAttivo(sr.ReadLine)
        moduloGestioneMagazzino = VerificaSeAttivo(sr.ReadLine)
        moduloEsportaClienti = VerificaSeAttivo(sr.ReadLine)
        moduloBackupCloud = VerificaSeAttivo(sr.ReadLine)
        moduloListinoOnline = VerificaSeAttivo(sr.ReadLine)
        moduloPrenotazioniMassive = VerificaSeAttivo(sr.ReadLine)
        moduloCabinaPredefinita = VerificaSeAttivo(sr.ReadLine)
        moduloPlusMacchinari = VerificaSeAttivo(sr.ReadLine)
        moduloStampaIncassi = VerificaSeAttivo(sr.ReadLine)
        moduloClonaRigaInc = VerificaSeAttivo(sr.ReadLine)
        moduloGestioneVendutoProd = VerificaSeAttivo(sr.ReadLine)
        moduloIncentivi = VerificaSeAttivo(sr.ReadLine)
        moduloValutazioneOperatore = VerificaSeAttivo(sr.ReadLine)
        moduloClienteNonPresentato = VerificaSeAttivo(sr.ReadLine)
        moduloPistola = VerificaSeAttivo(sr.ReadLine)
        moduloAllertaImpegni = VerificaSeAttivo(sr.ReadLine)
        moduloImportaClienti = VerificaSeAttivo(sr.ReadLine)
        moduloFattureAttive = VerificaSeAttivo(sr.ReadLine)
        moduloAssociaTrattamentoAdOperatore = VerificaSeAttivo(sr.ReadLine)
        moduloInvertiClienteCombo = VerificaSeAttivo(sr.ReadLine)
        moduloStampaPlanner = VerificaSeAttivo(sr.ReadLine)
        moduloScontoMax = VerificaSeAttivo(sr.ReadLine)
        moduloStampaGestPag = VerificaSeAttivo(sr.ReadLine)
        moduloGDPR = VerificaSeAttivo(sr.ReadLine)
        moduloIncNoApp = VerificaSeAttivo(sr.ReadLine)
        moduloSemaforo = VerificaSeAttivo(sr.ReadLine)
        moduloGestioneMultiCentro = VerificaSeAttivo(sr.ReadLine)
        moduloAndamentoAppuntamenti = VerificaSeAttivo(sr.ReadLine)
        moduloFiches = VerificaSeAttivo(sr.ReadLine)
        moduloNotificaMail = VerificaSeAttivo(sr.ReadLine)
        moduloArriviDiretti = VerificaSeAttivo(sr.ReadLine)
        moduloScontrNonFisc = VerificaSeAttivo(sr.ReadLine)
        moduloFidelityCard = VerificaSeAttivo(sr.ReadLine)
        moduloPacchettoBasic = VerificaSeAttivo(sr.ReadLine)
        moduloPacchettoMiddle = VerificaSeAttivo(sr.ReadLine)
        moduloPacchettoTop = VerificaSeAttivo(sr.ReadLine)
        moduloProdottiConsigliati = VerificaSeAttivo(sr.ReadLine)
        moduloTrialMacchinari = VerificaSeAttivo(sr.ReadLine)
        moduloColoreCliente = VerificaSeAttivo(sr.ReadLine)
        moduloFatturazioneElettronica = VerificaSeAttivo(sr.ReadLine)
        moduloPreventivi = VerificaSeAttivo(sr.ReadLine)
        moduloPuliziaDati = VerificaSeAttivo(sr.ReadLine)
        moduloColorByTipoTrattamento = VerificaSeAttivo(sr.ReadLine)
        moduloChiusuraAppuntamenti = VerificaSeAttivo(sr.ReadLine)
        moduloRivenditore = VerificaSeAttivo(sr.ReadLine)
        moduloCassaAutomatica = VerificaSeAttivo(sr.ReadLine)
        moduloGoogleCalendar = VerificaSeAttivo(sr.ReadLine)
        gdprConFirma = VerificaSeAttivo(sr.ReadLine)
        ' These derived settings run only after every line has been read, so they override what
        ' the file said for the flags they touch.
        If StampaScontrinoFiscale = True Then ModuloImpostazioni._scontoInRiga = True
        ' The reseller add-on forces the logo module on. When a reseller name is configured, that
        ' name also replaces the product name held in Update.SW.
        If moduloRivenditore = True Then
            Logo = True
            If ModuloImpostazioni._rivNome <> String.Empty Then Update.SW.NomeSoft = ModuloImpostazioni._rivNome
        End If
        ' Marketing implies coupons and the extra filters, even when their own lines in sub did
        ' not verify.
        If Marketing_cliente = True Then
            moduloCoupon = True
            moduloFiltriAggiuntivi = True
        End If
        ' Runs last so the package tiers apply on top of everything above. It only ever sets flags
        ' to True, so it cannot switch off an add-on that verified.
        LockPacchetti()
    End Sub

    ''' <summary>
    ''' Clears rows and then columns before adding them, so a second call rebuilds the table instead
    ''' of appending duplicate rows or failing on columns that already exist. CSblocco and
    ''' codSbloccoFalse are the two key columns that moduloToDescription and moduloToCod search;
    ''' codIxneTo and Desc are what they return.
    ''' </summary>
    Friend Sub FilldtUnlock()
        dtUnlock.Rows.Clear()
        dtUnlock.Columns.Clear()
        dtUnlock.Columns.Add("CSblocco")
        dtUnlock.Columns.Add("CReg")
        dtUnlock.Columns.Add("Desc")
        dtUnlock.Columns.Add("codIxneTo")
        dtUnlock.Columns.Add("codSbloccoFalse")
        ' Most rows pass only four values, which leaves codSbloccoFalse empty, so they can be
        ' found only through CSblocco. A few keys repeat (n2mV, Vcfv), and for those the lookups
        ' return the row added first. Empty or bare "Cod." product codes are returned as they are.
        dtUnlock.Rows.Add("a2k7", "zDXLwlcw7l0=", "Modulo logo", "Cod. 3")
        dtUnlock.Rows.Add("aoqm", "aoqmttfPKfpdy4lhJDFMlQ==", "Stampa per operatore", "Cod. 4")
        dtUnlock.Rows.Add("eEBR", "eEBRbomnZdZPAy/Dn3gATA==", "Prima nota", "Cod. 24")
        dtUnlock.Rows.Add("nfSd", "nfSd6M4HYxAYWuXULbJa7Q==", "SMS Compleanni", "Cod. 12")
        dtUnlock.Rows.Add("ZOyQ", "ZOyQaWtes2hDo5k80Jji0w==", "Quadratura cassa\banca", "Cod. 27")
        dtUnlock.Rows.Add("icX2", "+KWAr1OEyQ0=", "Punti fedeltà", "Cod. 25")
        dtUnlock.Rows.Add("L8GY", "L8GY3ZQdMDW1wnm5jDmIhABBR0Z+73fm", "Riepilogo appuntamenti", "Cod. 6")
        dtUnlock.Rows.Add("ZAgl", "ZAgl3C3wQDcla++C/9sNwg==", "Marketing", "Cod. 22")
        dtUnlock.Rows.Add("Dnbx", "DnbxXNEIk0KZp//prDyYCw==", "Porta un amico", "Cod. 21")
        dtUnlock.Rows.Add("1+GX", "1+GXlndlzQWzYMfGbrM6snVRidMyaK2M", "Stampante fiscale", "Cod. 26")
        dtUnlock.Rows.Add("xxpq", "xxpqsV5+Gwz0acPu7OR8FQ==", "IxneTo USB", "Cod. 1")
        dtUnlock.Rows.Add("sSpa", "sSpauovekEJavvY2cbrf0w==", "Backup USB", "Cod. 8")
        dtUnlock.Rows.Add("Ogwc", "OgwcW64XZGeaVW2XZBaYfsxQ0VnYtdF+", "Permesso multi-appuntamento per operatore", "Cod. 36")
        dtUnlock.Rows.Add("lEKA", "lEKABCcEfGFqRyVtd9ey2Q==", "Pausa pranzo", "Cod. 35")
        ' The only row that fills codSbloccoFalse, so this entry can be found through either key.
        dtUnlock.Rows.Add("pHcX", "pHcXKxJU508=", "Turni", "Cod. 33", "IsBR")
        dtUnlock.Rows.Add("bhTL", "bhTLi8QrjuANjTqY6zPsZw==", "Importazione prodotti excel", "")
        dtUnlock.Rows.Add("Im/L", "Im/LR9qGO9PbbTDOMrVN/g==", "Promemoria appuntamento", "Cod. 29")
        dtUnlock.Rows.Add("b+MY", "iyrvfMUWUoT21U3Wtbixzg==", "Avvisi cliente", "Cod. 30")
        dtUnlock.Rows.Add("vMCU", "XtmMPWLDpPWOXFwZwKP49g==", "Coupon", "Cod. 28")
        dtUnlock.Rows.Add("yIvU", "yIvU0FRjPh8iy7PO9tOH9dHwYGrkrL36", "Magazzino avanzato", "Cod. 19")
        dtUnlock.Rows.Add("f/mz", "xfUa0MjmNbi3JJKB//lFBw==", "Regali", "Cod. 44")
        dtUnlock.Rows.Add("owHo", "owHoTFjQP7hasXsy1kWQlg==", "Borsellino (incassi)", "Cod. 2")
        dtUnlock.Rows.Add("Hp0s", "Hp0s6vbtN8qZgoEV363tVQ==", "Borsellino (app.)", "Cod. 2")
        dtUnlock.Rows.Add("Fvs7", "Fvs7UrhbOkj2n0BXGbVeFcSnNS7HhWFM", "Scheda cliente", "Cod. 5")
        dtUnlock.Rows.Add("akCb", "akCb22TxbWFq51Ib4mOC+Q==", "Vista settimanale", "Cod. 34")
        dtUnlock.Rows.Add("KH8u", "KH8uU2/0AC1kDrxT4MsXOg==", "Punti (app.)", "Cod. 25")
        dtUnlock.Rows.Add("KF0e", "KF0eusAGqWvCjAqwcOX1uQ==", "Inserimento app. contigui", "Cod. 43")
        dtUnlock.Rows.Add("GDWB", "GDWBHWJaBblRsLn7AV1XrA==", "Gestione dimagrimento", "Cod. 46")
        dtUnlock.Rows.Add("Yy66", "Yy66vdmHvCaEo1/uLT+xjQ==", "Pot. gest. pag.", "Gest. ott")
        dtUnlock.Rows.Add("esIP", "esIPWuitLezTT2S/fCL1pw==", "Nasc. fin. Mod. agg.", "")
        dtUnlock.Rows.Add("1LqO", "1LqOcQRrj6HReEq14q5Lr9i4zvo4DfCL", "Sposta appuntamenti contigui", "Cod. 41")
        dtUnlock.Rows.Add("xv6V", "xv6VM+pzdNDAbHW2RNICTw==", "Inserisci costi da gest. incassi", "")
        dtUnlock.Rows.Add("I1vI", "I1vIwy3vdbz2W8Y6Zgq5Kg==", "Sconto fisso cliente", "Cod. 37")
        dtUnlock.Rows.Add("xk1z", "xk1zE6YhHDpMPloh6UEt4w==", "SQL Server", "Cod. 49")
        dtUnlock.Rows.Add("uXfd", "uXfdh7Y6lejwWt44rUqWpQ==", "SMS Gateway", "Cod. 51")
        dtUnlock.Rows.Add("+2q4", "+2q41e6q/IGOIHQjoxdp+w==", "Colore trattamenti pagati e non pagati", "Cod. 39")
        dtUnlock.Rows.Add("v+ia", "v+iaXe+s07K/vmbFTHwouASQlE7iEYYz", "Analisi incassi", "Cod. 15")
        dtUnlock.Rows.Add("jXHH", "jXHHuAmrdl/nbhD6/92txW4pjY8JMrC3", "Reportistica presenze", "Cod. 40")
        dtUnlock.Rows.Add("zkyn", "zkyn4fPJLatTbJEoIoZbgw==", "Analisi campagna", "Cod. 16")
        dtUnlock.Rows.Add("HJ+G", "HJ+GTJCtlW6W1HjVnoWZZQ==", "Recupero clienti dormienti", "Cod.")
        dtUnlock.Rows.Add("iUfA", "iUfAmUfMfIXU92HASAwgWZCac090oicX", "Prenotazioni offline", "Cod. 53")
        dtUnlock.Rows.Add("Ic4n", "Ic4n9zw8P9aypfQTBtoEC2j/Po7u8QvT", "Valore del venduto", "Cod. 54")
        dtUnlock.Rows.Add("XVf3", "XVf3j6MfXCC0L7N0VwYw/liSr/o2Bw8B", "Gestione pagamenti cliente", "Cod. 55")
        dtUnlock.Rows.Add("qrd+", "qrd+NWxByOEHFLxmZWgiag==", "Gestione cabine", "Cod. 56")
        dtUnlock.Rows.Add("Vcfv", "VcfvgT91OlIk6z/hvaCEDw==", "Gestione multiutenza", "Cod. 57")
        dtUnlock.Rows.Add("GQwi", "GQwimtKCuYUT6QhbWinf8Q==", "Gestione magazzino", "Cod. 58")
        dtUnlock.Rows.Add("n2mV", "n2mV5amhjOHVm0a3ygltkTHh4uCGPpSu", "Gestione macchinari", "Cod. 58")
        dtUnlock.Rows.Add("l39D", "l39D41okJE3ftes/ZwsIgpusy+T7vyEv", "Esporta anagrafica clienti", "Cod. 59")
        dtUnlock.Rows.Add("zOvp", "zOvp2senv50KwsCZkNt4BQ==", "Backup cloud", "Cod. BackupCloud")
        dtUnlock.Rows.Add("pNLh", "pNLhlXNnj4tQQXDvLzUAUw==", "Listino online", "Cod. 14")
        dtUnlock.Rows.Add("BvJG", "BvJGmuMF9DiARTNdUEp1Eg==", "Prenotazioni massive", "Cod. 61")
        dtUnlock.Rows.Add("jvv7", "jvv7liydTSzMfrkAu4oDqb0Si0kDmgNe", "Cabina predefinita pertrattamento", "Cod. 10")
        dtUnlock.Rows.Add("n2mV", "n2mV5amhjOFXCu145YE7wiaBjrU+7Cag", "Modulo gest. macchinari avanzata", "Cod. 50")
        dtUnlock.Rows.Add("a6F5", "a6F5Et4C4w95uGRPbCxjNjdtU/gMAbno", "Modulo liquidazione iva", "Cod.")
        dtUnlock.Rows.Add("1Gwe", "1Gwe7ENYFksbulJ3PipfHv9YEqKEvbFm", "Potenziamento della Gestione incassi", "Cod. 42")
        dtUnlock.Rows.Add("AI/N", "AI/Non6btpg65B/ixHznig==", "Gestione del venduto: Prodotti", "Cod. 9")
        dtUnlock.Rows.Add("UPJI", "UPJIzXickj/0XqxOn/zKaQ==", "Gestione incentivi ai collaboratori", "Cod. 47")
        dtUnlock.Rows.Add("uVMN", "uVMNgDDQrY9tjKlcYe5kjA==", "Analisi di gradimento dei macchinari del centro e degli operatori", "Cod. 7")
        dtUnlock.Rows.Add("SMRI", "SMRIP7bRe0Yhvvs7dan4KY1/yHh6WNhQ", "Modulo cliente non presentato", "Cod. 31")
        dtUnlock.Rows.Add("WeXq", "WeXqY0L0p/4cwIc6KKtkXw==", "Modulo lettore codice a barre ", "Cod. 62")
        dtUnlock.Rows.Add("4YcJ", "4YcJbff5tbt8Zx50ohLHWgT9uwJBXQYl", "Modulo allerta impegni ", "Cod. 11")
        dtUnlock.Rows.Add("r11O", "r11ORDR5GQkfBSGuaODbOQ==", "Importazione anagrafica clienti", "Cod. 32")
        dtUnlock.Rows.Add("P8UK", "P8UKnKO+x3FyLwI+tqDIEg==", "Modulo fatture attive", "Cod. 45")
        dtUnlock.Rows.Add("r9P3", "r9P3uHa4VarsmdepS3ZUoA==", "Modulo di potenziamento del Planner - Operatori abilitati ad un certo trattamento", "Cod. 60")
        dtUnlock.Rows.Add("kUhH", "kUhH+mrLCTgOs3iJQ8cKYH2BVKHioJat", "Ricerca per nome in combobox cliente", "Cod. 64")
        dtUnlock.Rows.Add("1Idp", "1IdpGn9Tp5tYKevZQs6J9JSPdoBji1Ky", "Stampa planner", "Cod. 65")
        dtUnlock.Rows.Add("3SnA", "3SnAaUo+oDlIMhvpa8+3gw==", "Stampa report pagamenti cliente.", "Cod. 66")
        dtUnlock.Rows.Add("6TiE", "6TiEC+z4xvNa0lgxKWaaWg==", "Sconto massimo trattamento", "Cod. 67")
        dtUnlock.Rows.Add("CCMu", "CCMunaMDSyojp8KrDsk8WA==", "Modulo GDPR", "Cod. 68")
        dtUnlock.Rows.Add("hzs8", "hzs8i5p9ZVPSgcqi9ceOJQ==", "Incassi senza legame appuntamento", "Cod. 69")
        dtUnlock.Rows.Add("9+It", "9+ItyLcHWKBYrlg9SbJ6VQ==", "Modulo criticità situazione cliente (semaforo)", "Cod. 70")
        dtUnlock.Rows.Add("Vcfv", "VcfvgT91OlJ/wkas/BYIO+TVjj7n/FWk", "Gestione multi-centro", "")
        dtUnlock.Rows.Add("g9Km", "g9KmAD60UVw/7/g8qo3+uA==", "Analisi andamento appuntamenti", "Cod. 71")
        dtUnlock.Rows.Add("lj1u", "lj1umPhCWckp9qZUBkATqg==", "Modulo Fiches", "Cod. 73")
        dtUnlock.Rows.Add("R/8S", "R/8StbgNyDFbQ5rxOogErQ==", "Modulo notifiche email", "Cod. 74")
        dtUnlock.Rows.Add("qztx", "qztxzm0NpHcTzsD/aWZhQG1It/qtD1ei", "Arrivi Diretti", "Cod. 75")
        dtUnlock.Rows.Add("fe+L", "fe+LFCcl8vi5vqWVgW1G+ZX2PmOoyZAV", "Scontrino NON fiscale", "Cod. ")
        dtUnlock.Rows.Add("d3Iv", "d3Iv7dOrPXNBfBHJQuw0DQ==", "Fidelity Card", "Cod. ")
        dtUnlock.Rows.Add("LTJn", "LTJnWFE5SFmAlm8FZKX64mqWCD4NpIse", "Pacchetto BASIC", "Cod.")
        dtUnlock.Rows.Add("Srk2", "Srk2BSlQIUeMspSiv3VXk/nXeveMYdcf", "Pacchetto MIDDLE", "Cod.")
        dtUnlock.Rows.Add("C7/7", "C7/79tBymKdLxVwBdkPUqg==", "Pacchetto TOP", "Cod.")
        dtUnlock.Rows.Add("wlLY", "wlLY66esjSnU2cvWiGjK9g==", "Prodotti consigliati (cliente)", "Cod.")
        dtUnlock.Rows.Add("Uni+", "Uni+Prg90Q0AIdQT+btUr6v92uiVJLTv", "Colore assegnato a cliente", "Cod.")
        dtUnlock.Rows.Add("W6xN", "W6xNqR0vzjc9d/JazlctNQ==", "Fatturazione elettronica", "Cod.")
        dtUnlock.Rows.Add("A4oW", "A4oW+YjdrPor+Hs1X4w9Gw==", "Modulo preventivi", "Cod.")
        dtUnlock.Rows.Add("qqO4", "qqO4R7sLvrP0NFpKw9m9aw==", "Modulo pulizia dati", "Cod.")
        dtUnlock.Rows.Add("P5Mu", "P5Mu/pIZ/lDefN43JYxiUshfpygMJGSS", "Modulo colorazione planner (tipo trattamento)", "Cod.")
        dtUnlock.Rows.Add("i7/x", "i7/xXsFxWqGCZpmsA9Edkg==", "Modulo chiusura appuntamenti", "Cod. 76")
        dtUnlock.Rows.Add("4WZA", "4WZAw0jPoJ7qMttbxveSjw==", "Rivenditore", "Cod.")
        dtUnlock.Rows.Add("uXLP", "uXLPWpYQ0aq0/wTLnDmoVA==", "GDPR con firma su schermo touch", "Cod.")
        dtUnlock.Rows.Add("BmfQ", "BmfQfTgrnbvHPivt7E2cZjpKW8O9wZKh", "Modulo cassa automatica Cashmatic", "Cod.")
        dtUnlock.Rows.Add("MxvS", "MxvS+2TGyK5XovzpsxNT4yCBlspZxDMO", "Modulo Google Calendar", "Cod. 17")

    End Sub

    ''' <summary>
    ''' Builds the exact encrypted text that a stored record must equal for one add-on. It keeps the
    ''' decrypted text up to the first "=", puts the character at index 4 of the VAT number in
    ''' front, appends "=1" and encrypts the result. For example, "abc=0" with index-4 character "7"
    ''' is encrypted as "7abc=1".
    ''' </summary>
    Private Function ConvertForMatch(deCrypt As String) As String
        Dim res As String = ""
        ' PIVA needs at least five characters, otherwise the index 4 access throws. A string with
        ' no "=" is kept whole by Split.
        res = crypt.encryptString(ModuloImpostazioni.PIVA(4) & deCrypt.Split("=")(0) & "=1")
        res = res

        Return res
    End Function
    ''' <summary>
    ''' Decrypts one sub line, converts it with ConvertForMatch and returns True as soon as any
    ''' stored record equals the result. Which store is searched depends on the USB flag of
    ''' ModuloAccesso.LockPremium. A missing key or file gives False.
    ''' </summary>
    Private Function VerificaSeAttivo(cryptstring As String) As Boolean
        If ModuloAccesso.LockPremium.IxneTo_USB = False Then
            If ChiaveExist() = True Then
                Dim i As Integer
                ' GetValue receives the integer converted to a value name, so only values named
                ' "0" through ValueCount-1 are examined. scriviProcessorID names new values in
                ' exactly that way.
                For i = 0 To Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True).ValueCount - 1
                    If Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True).GetValue(i) = ConvertForMatch(crypt.decryptString(cryptstring)) Then Return True
                Next
                Return False
            Else
                Return False
            End If
        Else
            ' USB mode reads add-on.ns one line per record. The first equal line wins, and the
            ' reader is closed on both the match and the no-match exit.
            If IO.File.Exists(Application.StartupPath & "\add-on.ns") Then
                Dim sr As New IO.StreamReader(Application.StartupPath & "\add-on.ns")
                While sr.EndOfStream = False
                    If sr.ReadLine = ConvertForMatch(crypt.decryptString(cryptstring)) Then
                        sr.Close()
                        Return True
                    End If
                End While
                sr.Close()
                Return False
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' OpenSubKey gives Nothing when the key is absent, and that is the only thing tested here. The
    ''' key is opened writable, as the other registry reads in this class do.
    ''' </summary>
    Public Function ChiaveExist() As Boolean
        Dim k As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True)
        If k Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Lists the add-ons actually recorded for this installation, as display code, product code and
    ''' description. No return type is declared, so callers receive Object holding a DataTable. With
    ''' a blank VAT number it returns the empty three-column table without reading any store.
    ''' </summary>
    Public Function returnDtForView()
        Dim dt As New DataTable
        dt.Columns.Add("Codice")
        dt.Columns.Add("CodIxneTo")
        dt.Columns.Add("Modulo aggiuntivo")
        If Trim(ModuloImpostazioni.PIVA) = "" Then Return dt
        ' USB mode lists the records in add-on.ns without the processor check, whereas the
        ' registry branch below requires it.
        If ModuloAccesso.LockPremium.IxneTo_USB = True Then
            If IO.File.Exists(Application.StartupPath & "\add-on.ns") Then
                Dim sr As New IO.StreamReader(Application.StartupPath & "\add-on.ns")
                While sr.EndOfStream = False
                    ' Each record is turned back into a lookup key by undoing ConvertForMatch. The
                    ' index-4 VAT character is stripped from the first position, and every "=1" in
                    ' the rest becomes "=0", not just a trailing one. For example, decrypted
                    ' "7abc=1" with that character "7" becomes "abc=0".
                    Dim modulo As String = crypt.decryptString(sr.ReadLine)
                    Dim modcriptato As String = (modulo.Substring(0, 1).Replace(ModuloImpostazioni.PIVA(4), "") & modulo.Substring(1).Replace("=1", "=0"))
                    ' The first four characters of the re-encrypted "=0" form are what
                    ' FilldtUnlock stores in CSblocco, so this is the key used for the lookups
                    ' below. The encrypted text must be at least four characters long.
                    Dim modcod As String = crypt.encryptString(modcriptato).Substring(0, 4)
                    ' Interleaves the key with VAT characters at indexes 0, 1 and 4. For example,
                    ' key "wxyz" with a VAT number starting "12345" gives "w12xy5z".
                    Dim codice As String = modcod(0) & ModuloImpostazioni.PIVA(0) & ModuloImpostazioni.PIVA(1) & modcod(1) & modcod(2) & ModuloImpostazioni.PIVA(4) & modcod(3)
                    Dim moduloaggiuntivo As String = moduloToDescription(modcod)
                    Dim cod As String = moduloToCod(modcod)
                    ' Records that have no row in dtUnlock produce an empty description and are
                    ' left out. The processor marker kept in the registry is one such record.
                    If moduloaggiuntivo <> "" Then dt.Rows.Add(codice, cod, moduloaggiuntivo)
                End While
                sr.Close()
            End If
        Else
            ' In registry mode nothing is listed unless the processor marker matches, which
            ' mirrors the early exit in LoadPremiumSub.
            If ModuloAccesso.LockPremium.checkProcessorId() = False Then Return dt
            If ChiaveExist() = True Then
                ' Reads values by index-as-name, the same convention scriviProcessorID uses when
                ' it writes them.
                For i As Integer = 0 To Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True).ValueCount - 1
                    Dim modulo As String = crypt.decryptString(Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True).GetValue(i))
                    Dim modcriptato As String = (modulo.Substring(0, 1).Replace(ModuloImpostazioni.PIVA(4), "") & modulo.Substring(1).Replace("=1", "=0"))
                    Dim modcod As String = crypt.encryptString(modcriptato).Substring(0, 4)
                    Dim codice As String = modcod(0) & ModuloImpostazioni.PIVA(0) & ModuloImpostazioni.PIVA(1) & modcod(1) & modcod(2) & ModuloImpostazioni.PIVA(4) & modcod(3)
                    Dim moduloaggiuntivo As String = moduloToDescription(modcod)
                    Dim cod As String = moduloToCod(modcod)
                    If moduloaggiuntivo <> "" Then dt.Rows.Add(codice, cod, moduloaggiuntivo)
                Next
            End If
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Returns the description of the first row whose CSblocco or codSbloccoFalse equals cod, or ""
    ''' when none matches. It relies on FilldtUnlock having created the columns named in the filter.
    ''' </summary>
    Public Function moduloToDescription(cod As String) As String
        ' When two rows share a key, r(0) is the one added first in FilldtUnlock.
        Dim r() As DataRow = dtUnlock.Select("CSblocco='" & cod & "' or codSbloccoFalse='" & cod & "'")
        If r.Length > 0 Then
            Return r(0)("Desc")
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Same search as moduloToDescription, but returns the product code column. Because of that it
    ''' yields "" both for an unknown key and for a row whose code is empty.
    ''' </summary>
    Public Function moduloToCod(cod As String) As String
        Dim r() As DataRow = dtUnlock.Select("CSblocco='" & cod & "' or codSbloccoFalse='" & cod & "'")
        If r.Length > 0 Then
            Return r(0)("codIxneTo")
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Checks that this machine's processor marker is present in the registry. The expected value
    ''' is "Cpu_ID=" followed by the id from ModuloAccesso.getCPU_ID, encrypted with the shared
    ''' encryptor.
    ''' </summary>
    Public Function checkProcessorId() As Boolean
        Dim id As String = ModuloAccesso.getCPU_ID()
        Dim prochidcript As String
        ' Encrypting the expected text and comparing ciphertexts requires that encryptString gives
        ' the same output for the same input, as it must have done when scriviProcessorID stored
        ' the marker.
        prochidcript = crypt.encryptString("Cpu_ID=" & id)
        ' The check applies only in registry mode. An absent key yields False, which makes
        ' LoadPremiumSub load nothing.
        If ModuloAccesso.LockPremium.IxneTo_USB = False Then
            If ChiaveExist() = True Then
                Dim i As Integer
                For i = 0 To Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True).ValueCount - 1
                    If Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True).GetValue(i) = prochidcript Then Return True
                Next
                Return False
            Else
                Return False
            End If
        Else
            ' USB mode accepts any processor.
            Return True
        End If
    End Function
    ''' <summary>
    ''' Adds this machine's processor marker, but only when the registry key already exists and no
    ''' value decrypts to text starting with "Cpu_ID=". A marker left by any processor counts as
    ''' present, in which case nothing is written and checkProcessorId on this machine keeps
    ''' returning False.
    ''' </summary>
    Public Sub scriviProcessorID()
        ' This local decrypts existing values in the loop, while the marker itself is encrypted
        ' through the shared field via Me.crypt.
        Dim crypt As New Criptazione
        Dim id As String = ModuloAccesso.getCPU_ID()
        Dim prochidcript As String
        prochidcript = Me.crypt.encryptString("Cpu_ID=" & id)
        Dim exist As Boolean = False
        If ModuloAccesso.LockPremium.IxneTo_USB = False Then
            If ChiaveExist() = True Then
                Dim i As Integer
                For i = 0 To Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True).ValueCount - 1
                    If crypt.decryptString(Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True).GetValue(i)).ToString.StartsWith("Cpu_ID=") Then
                        exist = True
                        Exit For
                    End If

                Next
                ' When the key does not exist at all, control never gets here, so this method does
                ' not create the key.
                If exist = False Then
                    ' CreateSubKey opens the existing Software and IxneTo_Premium keys for writing
                    ' rather than replacing them.
                    Dim k As RegistryKey = Registry.CurrentUser.CreateSubKey("Software")
                    Dim k2 As RegistryKey = k.CreateSubKey("IxneTo_Premium")
                    ' The value name is the current ValueCount. With values "0", "1" and "2"
                    ' present, ValueCount is 3 and the marker is stored as "3", which keeps the
                    ' contiguous names that the index-based reads depend on.
                    k2.SetValue(k2.ValueCount, prochidcript)
                End If
            End If
        Else
            ' USB mode keeps no processor marker, matching checkProcessorId, which skips the check
            ' there.
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Expands package flags into the individual modules they include. It only assigns True, so
    ''' calling it again or after other code has enabled modules changes nothing already on.
    ''' </summary>
    Public Sub LockPacchetti()
        ' The order of these two lines matters. With only Top set, Top turns on Middle, and then
        ' Middle turns on Basic, so all three blocks below run. Swapping the lines would leave
        ' Basic off for a Top-only package.
        If moduloPacchettoTop Then moduloPacchettoMiddle = True
        If moduloPacchettoMiddle Then moduloPacchettoBasic = True
        ' Basic tier: the modules every package includes. The blocks for the higher tiers are
        ' nested inside, so each tier also receives everything below it.
        If moduloPacchettoBasic Then
            'valodal
            moduloValoreDelVenduto = True
            'pagcliente
            moduloPagamentiCliente = True
            'gestione cabine
            moduloGestioneCabine = True
            'gestione multiutenza
            moduloGestioneMultiUtenza = True
            'vista settimanale
            modulovistaSett = True
            'multi app
            AllowMultiApp = True
            'inserimento appuntamenti contigui
            moduloInsAppCont = True
            'sposta appuntamenti contigui 
            moduloSpostaAppContigui = True
            'cabina predefinita trattamento
            moduloCabinaPredefinita = True
            'importazione clienti
            moduloImportaClienti = True
            'Backup Usb
            Backup_USB = True
            'sconto fisso cliente
            moduloScontoFissoCliente = True
            'modulo logo
            Logo = True
            'notifica scadenza appuntamento
            SMS_Mail = True
            'punti fedeltà
            Punti = True
            If moduloPacchettoMiddle Then
                'attrib tratt a op
                moduloAssociaTrattamentoAdOperatore = True
                'inver clien combo
                moduloInvertiClienteCombo = True
                'gestione venduto prod
                moduloGestioneVendutoProd = True
                'cliente non presentato
                moduloClienteNonPresentato = True
                'esporta clienti
                moduloEsportaClienti = True
                'prenotaz masiva
                moduloPrenotazioniMassive = True
                'turni
                ModuloTurni = True
                'pausa pranzo
                ModuloPausaPranzo = True
                'analisi presenza
                moduloReportisticaPresenze = True
                'promemoria appuntamento 
                PromemoriaAppuntamenti = True
                'riepilogo app cliente
                RiepilogoAppCl = True
                'gestione avv cliente
                moduloGestioneAvvClienti = True
                'filtri aggiuntivi
                moduloFiltriAggiuntivi = True
                'modulo coupon
                moduloCoupon = True
                'marketing cliente
                Marketing_cliente = True
                'regali
                moduloRegali = True
                'from x
                moduloBorsellinoX = True
                'porta un amico
                PortaAmico = True
                'gest privacy
                moduloGDPR = True
                ' Top tier, nested inside Middle, so a Top package receives all three groups of
                ' modules.
                If moduloPacchettoTop Then
                    'plus macchinari 
                    moduloPlusMacchinari = True
                    'colore trattam
                    moduloColoreTrattamento = True
                    'gest dimagrim
                    moduloDimagrimento = True
                    'clonare riga incasso
                    moduloClonaRigaInc = True
                    'utilizzo pistola
                    moduloPistola = True
                    'inserimento incentivi dipendenti
                    moduloIncentivi = True
                    'allerta impegni
                    moduloAllertaImpegni = True
                    'analisi incassi
                    moduloAnalisiIncassi = True
                    'analisi campagna
                    moduloanalisiCampagna = True
                    'prima nota
                    PrimaNota = True
                    'scheda cliente
                    moduloSchedaCliente = True
                    'gestione server
                    moduloServer = True
                    'Gestione gateway SMS
                    moduloSmsGateway = True
                    'gestione pagamenti
                    moduloStampaGestPag = True
                    'valutazione operator
                    moduloValutazioneOperatore = True
                    'magazzino avanzato
                    moduloMagazzAvanazato = True
                    'scontomax
                    moduloScontoMax = True
                    'prenotaz offline
                    moduloPrenotazioneOffline = True
                End If
            End If
        End If
    End Sub

End Class
