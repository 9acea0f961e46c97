' Holds the program's per-centre settings as module-wide fields, loads them from the Impostazioni
' table of a SQL Server Compact database and writes groups of them back. CaricaDatiImpostazioni
' reads the row whose idCentro equals UtenteLoggato.CodiceCentro and copies each non-null column
' into its field, so the field initialisers act as fallbacks; it also sets Update.SW from the Ver
' column and reads server connection details from server.txt beside the executable. Each UPDATE
' method filters on the same centre code, runs its command through dbInterface, then calls
' CaricaDatiImpostazioni on a fresh connection so the fields mirror what was stored, and finally
' closes the caller's connection if it is still open. Exceptions inside those database calls are
' caught and handed to Stack.CatchError. Option Compare Text makes the string comparisons below
' (such as the checks against "") case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Data.SqlServerCe
Imports OfficeOpenXml

''' <summary>
''' Shared state for the whole program: every field is Public or module-private, so any form can
''' read a setting directly after CaricaDatiImpostazioni has run, and any write made through this
''' module becomes visible only after its reload step repopulates these fields.
''' </summary>
Module ModuloImpostazioni
    ''' <summary>
    ''' Declared with no initialiser, so it stays Nothing until a loaded row has a non-null COM
    ''' column; AggiornaImpostazioniMySettings writes this field's current value back, so callers
    ''' set it before calling that method.
    ''' </summary>
    Public COM As String
    'PUBLIC VARIABLE KEY
    Public ColorTheme As Integer = 0
    ''' <summary>
    ''' Filled by byteArrayToImage from the Logo blob; AggiornaForm copies whatever is here into a
    ''' PictureBox, so it shows nothing until a non-null blob has been loaded.
    ''' </summary>
    Public Logo As Image = Nothing
    Public NomeCliente As String = Nothing
    Public PIVA As String = Nothing
    'PUBLIC VARIABLE KEY1
    Private _c As New Criptazione
    ''' <summary>
    ''' Shared converter used by AggiornaImpostazioniLogo to turn an Image into the byte array
    ''' stored in the Logo column; the reverse path goes through byteArrayToImage.
    ''' </summary>
    Private converter As New ImageConverter()
    ''' <summary>
    ''' Taken from the DoBackup column, which the loader reads with no DBNull check, unlike most
    ''' other columns.
    ''' </summary>
    Public BackupValue As Boolean = False
    Public OrarioApertura As Integer = 0
    Public OrarioChiusura As Integer = 0
    ''' <summary>
    ''' Decimal, so a fractional rate read from the IVA column keeps its fraction.
    ''' </summary>
    Public PercIVA As Decimal = 0
    ''' <summary>
    ''' Nothing only before the first load: the loader always assigns it, either from SimboloValuta
    ''' or from the current Windows region's currency symbol.
    ''' </summary>
    Public SimboloValuta As String = Nothing

    Public InvioDefault As Integer = 1
    ''' <summary>
    ''' Message templates such as this one keep their bracketed placeholders literally; no code in
    ''' this module replaces them.
    ''' </summary>
    Public MessaggioDefault As String = "Buongiorno [Nome] [Cognome] , il suo centro estetico [Nome centro] le augura buon compleanno!"
    Public customColor1 As Integer
    Public customColor2 As Integer

    Public MailComp As String = ""
    Public PassComp As String = ""
    Public SMTPServerComp As String = ""

    Public SMTPPortComp As String = ""
    ''' <summary>
    ''' Nothing assigned to a Date gives the default DateTime, 01/01/0001 00:00, not a null, so code
    ''' reading this field sees that minimum date until DataInvioComp is loaded.
    ''' </summary>
    Public DataInvioComp As Date = Nothing
    Public ServizioCompleanni As Boolean = False
    Public SSLComp As Boolean = False
    ''' <summary>
    ''' This default of 2 survives only when the TipoSMS column is DBNull;
    ''' AggiornaImpostazioniSMSeEmail overwrites the column with the caller's value.
    ''' </summary>
    Public TipoSMS As Integer = 2 'Predefinito T-service

    Public IntestazioneRA As String = "Gentilissimo [Nome] [Cognome], il centro estetico [Nome centro], le ricorda gli appuntamenti presso la nostra struttura."
    Public TestoMarketing As String = "Gentilissimo [Nome] [Cognome], il centro estetico [Nome centro] le vuole presentare le ultime offerte. Per info chiama il:"
    Public OggettoMailMarketing As String = "Promozione da [Nome centro]"

    Public PortaUnAmicoEnabled As Boolean = True
    Public DisattivaPermanentementeStampanteFiscale As Boolean = False

    Public GuadagnaPunti As Decimal = 0
    Public GuadagnaPremio As Integer = 0
    Public PuntiAttivo As Boolean = False

    Public Periodicità As Boolean = True
    ''' <summary>
    ''' Evaluated once when the module is initialised, not on each load, so a program left running
    ''' across midnight keeps the earlier date until a non-null PerioDal arrives.
    ''' </summary>
    Public PerioDal As Date = Today.Date
    ''' <summary>
    ''' DateAdd by one month clamps to the month's last day: started on 31 January this gives 28
    ''' February (29 in a leap year), on 15 March it gives 15 April.
    ''' </summary>
    Public PerioAl As Date = DateAdd(DateInterval.Month, 1, Today.Date)

    Public PuntismsEnabled As Boolean = False
    Public PuntismsText As String = "Gentilissimo [Nome] [Cognome] il centro [Nome centro] è lieta di comunicare che il nuovo saldo punti fedeltà è: [Punti]"

    Public CarScarAutomatico As Boolean = True
    Public AvvioRapido As Boolean = True
    Public SkipIntro As Boolean = False
    Public VisualMode As Integer = 0
    Public AccessLogo As Boolean = True
    Public LogoW As Integer = 0
    Public LogoH As Integer = 0
    Public remUser As String = ""
    Public remPass As String = ""
    Public showMex1 As Boolean = True
    Public showMex2 As Boolean = True

    Public BackupEnabled As Boolean = True
    ''' <summary>
    ''' Defaults to yesterday at midnight: initialised on 10 May it holds 9 May 00:00; only a
    ''' non-null BackupData column replaces it.
    ''' </summary>
    Public BackupData As Date = DateAdd(DateInterval.Day, -1, Today)
    Public BackupPath As String = ""
    Public BackupPathDefault As Boolean = True
    Public FiltroTrattamento As Boolean = False
    Public FiltroCabine As Boolean = False
    Public FiltroMacchinari As Boolean = False
    Public AnotherApp As Boolean = False
    Public AskSearchApp As Boolean = False
    Public Check4Import As Boolean = False

    Public cattrattfilter As Boolean = False

    Public AllowMultiAppSetting As Boolean = False
    Public DeleteAppPermission As Boolean = False

    Public codiceRappresentante As String = ""

    Public LogoActive As Boolean = True
    Public RemAppAct As Boolean = False
    Public RemAppText As String = "Gentilissimo [Nome] [Cognome], il centro estetico [Nome centro] le ricorda gli appuntamenti presi per oggi:" & vbNewLine & "[ListaApp]" & vbNewLine & "Arrivederci!"
    Public RemAppOre As Integer = 6
    Public couponText As String = ""
    Public couponOgg As String = ""

    Public moduloMagAvanzatoAct As Boolean = False
    Public moduloMagAvanzatoText As String = ""
    Public moduloMagAvanzatoInvio As Integer = 2

    Public radioIncassi As Integer = 1
    Public radioTrVenduti As Integer = 1
    Public visNews As Boolean = True
    ''' <summary>
    ''' Declared without a type, so it is an Object that stays Nothing until dataImpPN is loaded,
    ''' then holds the boxed column value; AggiornaDataImportazionePN stores only the date part.
    ''' </summary>
    Public dataImpPN = Nothing
    Public ordinamentoPrimaNotaDesc As Boolean = True

    Public preferenzaIVAProd As Integer = 1
    Public allProdButtonVisible As Boolean = False

    Public ContaIncQuad As Boolean = False

    Public InvioRegaliTExt As String = "Gentilissimo [Nome] [Cognome] il centro [Nome centro] è lieta di comunicarle che il cliente [NomeCognomeCliente] le ha regalato il seguente trattamento [NomeTrattamento]"
    Public InvioRegDefault As Integer = 1
    Public oggettoCompleanni As String = ""
    Public domenicaCheck As Boolean = False
    Public _venerdìCheck As Boolean = False
    Public _venerdì2Check As Boolean = False

    Public smsGatewayActive As Boolean = False
    Public GatewaySmsIP As String = ""
    Public macBackup As String
    Public customColorActive As Boolean = False
    Public nOpen As Integer = 0
    ''' <summary>
    ''' Stored in the ipOrMac column as its integer value (ip = 0, mac = 1); the loader converts
    ''' that integer back into _ipOrMac.
    ''' </summary>
    Public Enum ipOrMac
        ip = 0
        mac = 1
    End Enum
    ''' <summary>
    ''' Receives the decrypted vjkt column, and only when that column is non-null and not blank
    ''' after trimming; otherwise the empty default remains.
    ''' </summary>
    Public _dateStringTrial As String = ""
    Public _credenzialiInviate As Boolean = False
    ''' <summary>
    ''' Decrypted from xvjx and converted implicitly to Integer, so the decrypted text must be a
    ''' whole number or the conversion throws and the rest of the load is skipped.
    ''' </summary>
    Public _counterLogin As Integer = 0
    Public _bakCloud As Boolean = False
    Public _nonMostrareAvvCloud As Boolean = False

    Public pianoconticheck1 As Boolean = False
    Public pianoconticheck2 As Boolean = False

    Public pnPren As Boolean = True
    Public OpSwitch As Integer = 0
    Public conteggioSaldi As Integer = 0

    Public NonDilatareRighePlanner As Boolean = False
    Public giorniValOperatore As Integer = 10
    ''' <summary>
    ''' Default folder is "Fatture" on the current user's Desktop; a fatturePath column that is null
    ''' or "" leaves whatever value this field already holds.
    ''' </summary>
    Public pathFatture As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "Fatture")
    Public _invertiComboClienteSetting As Boolean = False
    Public _facsimilefatture As Boolean = False
    Public _notificaAvvisiAppLiberato As Boolean = True
    Public _scontomaxprodotti As Integer = 100
    Public _giorniprimacomplex As Integer = 0
    Public _idCentro As Integer = 1
    Public _notifyService As Boolean = False
    Public _mittenteSMS As String = ""
    Public _pivapersScontrino As String = ""
    Public _piedipaginascontrino As String = ""
    Public _fiches_stampaOp As Boolean = False
    Public _checkdomenica2 As Boolean = False
    ''' <summary>
    ''' EPPlus paper-size enum; the loader assigns the integer from formatoFatt straight into it,
    ''' and UpdateFatturePath stores the caller's integer in that column.
    ''' </summary>
    Public _formatoFatt As OfficeOpenXml.ePaperSize = ePaperSize.A4
    Public _nInitialFatt As Integer = 1
    Public _regimeForfettario As Boolean = False
    Public _borsellino_conferma As Boolean = False

    Public _fattEleRegime As Integer = 0
    Public _fattElePiva As String = ""
    Public _fattEleState As Boolean = True
    Public _fattElePath As String = ""
    Public _incSenzaLegameApp As Boolean = False

    Public _riepApp_papersizeEnabled As Boolean = False
    Public _riepApp_papersizeWidth As Integer = 0
    Public _riepApp_papersizeHeight As Integer = 0
    Public _riepApp_sizeFont As Integer = 8

    Public _maximizeFormEnabled As Boolean = False
    Public _cf As String = ""

    Public _cancIncassiLogica As Boolean = True
    Public _visDelAll As Boolean = False
    Public _nRicevutaAutomatico As Boolean = True

    Public _hideTotaliOperatore As Boolean = False
    Public _hideEliminaOperatore As Boolean = False

    Public _hideTotGestPag As Boolean = False
    Public _hideCheckFriend As Boolean = False
    Public _scontoInRiga As Boolean = True
    Public _fontSizeFattura As Integer = 0

    Public _marcaDaBolloaCarico As Boolean = False
    ''' <summary>
    ''' Enum declared on RiepilogoAppSetting; filled from the integer in tipoStampaRiepApp by
    ''' implicit conversion.
    ''' </summary>
    Public _TipoStampaRiepApp As RiepilogoAppSetting.tipoStampa = RiepilogoAppSetting.tipoStampa.Vecchia_stampa
    Public _ipOrMac As ipOrMac = ipOrMac.ip
    Public Enum TipoDiCustomColor
        Nessuno = 0
        Pagati_NonPagati = 1
        Tipo_trattamento = 2
    End Enum
    ''' <summary>
    ''' Default Pagati_NonPagati (1) stays until a non-null typeCustomColor column is loaded.
    ''' </summary>
    Public _typeCustomColor As TipoDiCustomColor = TipoDiCustomColor.Pagati_NonPagati

    Public _creaFattCheckDefault As Boolean = True
    Public _creaScontrinoDefault As Boolean = True
    Public _redimCheckBoxApp As Boolean = False
    ''' <summary>
    ''' Default first three octets of a subnet; AggiornaImpostazioniAvanzate stores the caller's
    ''' text in the subnet column and the reload copies it back here.
    ''' </summary>
    Public _subnetSetting As String = "192.168.1"
    Public _MultiAppSameParamaterAnswer As Boolean = False

    Public _showNuovoIncassoInMenu As Boolean = False
    Public _showNuovoClienteInMenu As Boolean = False
    Public _enableProBono As Boolean = False
    Public _showNuovoBorsellinoInMenu As Boolean = False
    Public _visLogoHome As Boolean = False

    Public gdprImage As Image = Nothing
    Public _formatoStampaNonFiscale As String = "A6"
    Public _larghezzaCustomScontrNonFiscale As Double = 0
    Public _directoryCassaAutomatica As String = "C:\Cashmatic"
    Public _tipoInvioPromemoria As Promemoria_appuntamento.TipoPromemoria = Promemoria_appuntamento.TipoPromemoria.continuo
    ''' <summary>
    ''' Together with _promemoriaAlle this default window runs from 9 to 21; both values are
    ''' replaced independently by promemoriaDalle and promemoriaAlle when those columns are
    ''' non-null.
    ''' </summary>
    Public _promemoriaDalle As Integer = 9
    Public _promemoriaAlle As Integer = 21

    Public _mercoledìCheck As Boolean = False

    ''' <summary>
    ''' Nothing until a load runs; after any load that reaches the JSON step it holds either the
    ''' deserialised array or seven entries with every weekday enabled.
    ''' </summary>
    Public _giorniAbilitatiPromemoriaApp As PromemoriaAppuntamenti.GiornoDellaSettimana() = Nothing

    Public _delayTimbro As Integer = 0
    Public _notRestorePuntiFedelta As Boolean = False
    Public _HideIVAOnFatturaNonFiscale As Boolean = False
    Public _allMarketing As String = String.Empty

    Public _stampaSaldoPuntiScontrinoFiscale As Boolean = True




    ''' <summary>
    ''' The reseller fields below are loaded by CaricaDatiImpostazioni and written by
    ''' AggiornaImpostazioniRivenditore, whose stored values are trimmed first.
    ''' </summary>
    Public _rivNome As String = String.Empty
    Public _rivTelefono As String = String.Empty
    Public _rivEmail As String = String.Empty
    Public _rivSitoWeb As String = String.Empty
    Public _rivIndirizzo As String = String.Empty
    Public _rivListino As String = String.Empty
    Public _rivFbPage As String = String.Empty
    Public _rivPsw As String = String.Empty

    ''' <summary>
    ''' The server* fields are filled only from server.txt, never from the database; the file's
    ''' lines are read in the same order AggiornaImpostazioniServer writes them.
    ''' </summary>
    Public serverIP As String = ""
    Public serverIstance As String = ""
    Public serverDbName As String = ""
    Public serverUser As String = ""
    Public serverPass As String = ""
    ''' <summary>
    ''' Set True whenever server.txt exists at load time; nothing in this module sets it back to
    ''' False, so deleting the file mid-session leaves it True.
    ''' </summary>
    Public serverMode As Boolean = False
    ''' <summary>
    ''' When not empty it replaces the database name read from server.txt, in both loaders.
    ''' </summary>
    Public alternativeDatabase As String = ""
    ''' <summary>
    ''' Refreshes every setting field from the database; it is called at start-up by other code and
    ''' again at the end of each successful UPDATE method here so fields stay in step with stored
    ''' values.
    ''' </summary>
    Public Sub CaricaDatiImpostazioni(ByVal Conn As SqlCeConnection)
        Dim dbInterface As New dbInterface.dbInterface
        Dim selectClient As String = "SELECT Impostazioni.* FROM Impostazioni where idCentro=@idCentro"
        ' The command gets its own connection built from Conn's connection string, so the caller's
        ' Conn object is neither used nor closed by this method.
        Dim CommandSQL As New SqlCeCommand(selectClient, New SqlCeConnection(Conn.ConnectionString))
        ' Restricting to the logged-in user's centre means UtenteLoggato.CodiceCentro must be set
        ' before calling, or the rows of another centre, or none, are read.
        CommandSQL.Parameters.AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)

        Try
            ' dbInterface runs the query and returns the result as a DataTable; the loop below
            ' only sees rows already fetched.
            Dim dt As DataTable = dbInterface.ConvertSqlCeToInterfaceDataTable(CommandSQL)

            ' With no matching row the loop body never runs and every field keeps its current
            ' value, server.txt included; with several rows each overwrites the fields in turn and
            ' the last one wins.
            For Each dtRow As DataRow In dt.Rows
                ' No length check here, unlike gdprFile below: an empty blob reaches
                ' Image.FromStream, which throws, and the Catch then skips every field after this
                ' point.
                If Not IsDBNull(dtRow("Logo")) Then
                    Dim BytesImmagine() As Byte = dtRow("Logo")
                    Logo = byteArrayToImage(BytesImmagine)
                End If
                ' Nome, PIVA and DoBackup are assigned without a DBNull check, so the row must
                ' hold values there; a null makes the implicit conversion throw and ends the load
                ' at this line.
                NomeCliente = dtRow("Nome")
                PIVA = dtRow("PIVA")
                BackupValue = dtRow("DoBackup")
                ' From here the pattern is the same: a column is copied only when not DBNull, with
                ' Object-to-type conversion done implicitly, so a value of the wrong type throws
                ' and aborts the remaining assignments.
                If Not IsDBNull(dtRow("ColorTheme")) Then ColorTheme = dtRow("ColorTheme")
                If Not IsDBNull(dtRow("Apertura")) Then OrarioApertura = dtRow("Apertura")
                If Not IsDBNull(dtRow("Chiusura")) Then OrarioChiusura = dtRow("Chiusura")
                If Not IsDBNull(dtRow("IVA")) Then PercIVA = dtRow("IVA")
                ' A null symbol falls back to the region set in Windows: on a machine set to
                ' Italy, for instance, CurrencySymbol gives "€".
                If IsDBNull(dtRow("SimboloValuta")) Then
                    SimboloValuta = Globalization.RegionInfo.CurrentRegion.CurrencySymbol
                Else
                    SimboloValuta = dtRow("SimboloValuta")
                End If
                If Not IsDBNull(dtRow("InvioDefault")) Then InvioDefault = dtRow("InvioDefault")
                If Not IsDBNull(dtRow("MessaggioDefault")) Then MessaggioDefault = dtRow("MessaggioDefault")
                If Not IsDBNull(dtRow("EmailComp")) Then MailComp = dtRow("EmailComp")
                If Not IsDBNull(dtRow("PasswordComp")) Then PassComp = dtRow("PasswordComp")
                If Not IsDBNull(dtRow("SMTPServerComp")) Then SMTPServerComp = dtRow("SMTPServerComp")
                If Not IsDBNull(dtRow("SMTPPortComp")) Then SMTPPortComp = dtRow("SMTPPortComp")
                If Not IsDBNull(dtRow("DataInvioComp")) Then DataInvioComp = dtRow("DataInvioComp")
                If Not IsDBNull(dtRow("ServizioComp")) Then ServizioCompleanni = dtRow("ServizioComp")
                If Not IsDBNull(dtRow("SSLComp")) Then SSLComp = dtRow("SSLComp")
                If Not IsDBNull(dtRow("TipoSMS")) Then TipoSMS = dtRow("TipoSMS")
                If Not IsDBNull(dtRow("IntestazioneRA")) Then IntestazioneRA = dtRow("IntestazioneRA")
                If Not IsDBNull(dtRow("TestoMarketing")) Then TestoMarketing = dtRow("TestoMarketing")
                If Not IsDBNull(dtRow("OggMailMarketing")) Then OggettoMailMarketing = dtRow("OggMailMarketing")
                If Not IsDBNull(dtRow("PortaAmicoEnabled")) Then PortaUnAmicoEnabled = dtRow("PortaAmicoEnabled")
                If Not IsDBNull(dtRow("DisStampFisc")) Then DisattivaPermanentementeStampanteFiscale = dtRow("DisStampFisc")
                If Not IsDBNull(dtRow("GuadagnaPunti")) Then GuadagnaPunti = dtRow("GuadagnaPunti")
                If Not IsDBNull(dtRow("GuadagnaPremio")) Then GuadagnaPremio = dtRow("GuadagnaPremio")
                If Not IsDBNull(dtRow("PuntiAttivo")) Then PuntiAttivo = dtRow("PuntiAttivo")
                If Not IsDBNull(dtRow("Periodicità")) Then Periodicità = dtRow("Periodicità")
                If Not IsDBNull(dtRow("PerioDal")) Then PerioDal = dtRow("PerioDal")
                If Not IsDBNull(dtRow("PerioAl")) Then PerioAl = dtRow("PerioAl")
                If Not IsDBNull(dtRow("PuntiSMSEnabled")) Then PuntismsEnabled = dtRow("PuntiSMSEnabled")
                If Not IsDBNull(dtRow("PuntiSMSText")) Then PuntismsText = dtRow("PuntiSMSText")

                ' COM and the display flags that follow form the set that
                ' AggiornaImpostazioniMySettings writes back from these same fields.
                If Not IsDBNull(dtRow("COM")) Then COM = dtRow("COM")
                If Not IsDBNull(dtRow("CarScarAutomatico")) Then CarScarAutomatico = dtRow("CarScarAutomatico")
                If Not IsDBNull(dtRow("AvvioRapido")) Then AvvioRapido = dtRow("AvvioRapido")
                If Not IsDBNull(dtRow("SkipIntro")) Then SkipIntro = dtRow("SkipIntro")
                If Not IsDBNull(dtRow("VisualMode")) Then VisualMode = dtRow("VisualMode")
                If Not IsDBNull(dtRow("AccessLogo")) Then AccessLogo = dtRow("AccessLogo")
                If Not IsDBNull(dtRow("LogoW")) Then LogoW = dtRow("LogoW")
                If Not IsDBNull(dtRow("LogoH")) Then LogoH = dtRow("LogoH")
                If Not IsDBNull(dtRow("remUser")) Then remUser = dtRow("remUser")
                If Not IsDBNull(dtRow("remPass")) Then remPass = dtRow("remPass")
                If Not IsDBNull(dtRow("showMex1")) Then showMex1 = dtRow("showMex1")
                If Not IsDBNull(dtRow("showMex2")) Then showMex2 = dtRow("showMex2")

                If Not IsDBNull(dtRow("BackupEnabled")) Then BackupEnabled = dtRow("BackupEnabled")
                If Not IsDBNull(dtRow("BackupData")) Then BackupData = dtRow("BackupData")
                If Not IsDBNull(dtRow("BackupPath")) Then BackupPath = dtRow("BackupPath")
                If Not IsDBNull(dtRow("BackupPathDefault")) Then BackupPathDefault = dtRow("BackupPathDefault")
                If Not IsDBNull(dtRow("FiltroTrattamento")) Then FiltroTrattamento = dtRow("FiltroTrattamento")
                If Not IsDBNull(dtRow("FiltroCabine")) Then FiltroCabine = dtRow("FiltroCabine")
                If Not IsDBNull(dtRow("FiltroMacchinari")) Then FiltroMacchinari = dtRow("FiltroMacchinari")
                If Not IsDBNull(dtRow("AnotherApp")) Then AnotherApp = dtRow("AnotherApp")
                If Not IsDBNull(dtRow("AskSearchApp")) Then AskSearchApp = dtRow("AskSearchApp")
                If Not IsDBNull(dtRow("Check4Imp")) Then Check4Import = dtRow("Check4Imp")

                If Not IsDBNull(dtRow("CatTrattFilter")) Then cattrattfilter = dtRow("CatTrattFilter")
                If Not IsDBNull(dtRow("AllowMultiApp")) Then AllowMultiAppSetting = dtRow("AllowMultiApp")
                If Not IsDBNull(dtRow("DelApp")) Then DeleteAppPermission = dtRow("DelApp")

                If Not IsDBNull(dtRow("rapp")) Then codiceRappresentante = dtRow("rapp")

                If Not IsDBNull(dtRow("logoact")) Then LogoActive = dtRow("logoact")
                If Not IsDBNull(dtRow("RemAppText")) Then RemAppText = dtRow("RemAppText")
                If Not IsDBNull(dtRow("RemAppAct")) Then RemAppAct = dtRow("RemAppAct")
                If Not IsDBNull(dtRow("RemAppOre")) Then RemAppOre = dtRow("RemAppOre")

                If Not IsDBNull(dtRow("couponText")) Then couponText = dtRow("couponText")
                If Not IsDBNull(dtRow("couponOgg")) Then couponOgg = dtRow("couponOgg")

                If Not IsDBNull(dtRow("moduloMagActive")) Then moduloMagAvanzatoAct = dtRow("moduloMagActive")
                If Not IsDBNull(dtRow("moduloMagText")) Then moduloMagAvanzatoText = dtRow("moduloMagText")
                If Not IsDBNull(dtRow("moduloMagTipoInvio")) Then moduloMagAvanzatoInvio = dtRow("moduloMagTipoInvio")

                If Not IsDBNull(dtRow("radioIncassi")) Then radioIncassi = dtRow("radioIncassi")
                If Not IsDBNull(dtRow("radioTrVen")) Then radioTrVenduti = dtRow("radioTrVen")
                If Not IsDBNull(dtRow("visNews")) Then visNews = dtRow("visNews")
                If Not IsDBNull(dtRow("dataImpPN")) Then dataImpPN = dtRow("dataImpPN")
                If Not IsDBNull(dtRow("OrdPNdesc")) Then ordinamentoPrimaNotaDesc = dtRow("OrdPNdesc")

                If Not IsDBNull(dtRow("prefIVAProd")) Then preferenzaIVAProd = dtRow("prefIVAProd")
                If Not IsDBNull(dtRow("allProdButton")) Then allProdButtonVisible = dtRow("allProdButton")

                If Not IsDBNull(dtRow("ContaIncQuad")) Then ContaIncQuad = dtRow("ContaIncQuad")
                If Not IsDBNull(dtRow("InvioRegText")) Then InvioRegaliTExt = dtRow("InvioRegText")
                If Not IsDBNull(dtRow("InvioRegDef")) Then InvioRegDefault = dtRow("InvioRegDef")
                If Not IsDBNull(dtRow("oggCompleanno")) Then oggettoCompleanni = dtRow("oggCompleanno")
                If Not IsDBNull(dtRow("domenicaCheck")) Then domenicaCheck = dtRow("domenicaCheck")

                If Not IsDBNull(dtRow("SmsGatewayAct")) Then smsGatewayActive = dtRow("SmsGatewayAct")
                If Not IsDBNull(dtRow("GatewaySmsIP")) Then GatewaySmsIP = dtRow("GatewaySmsIP")
                ' macBackup is copied from GatewaySmsIP on every row, whether or not GatewaySmsIP
                ' was just read, so it also reflects a value left from an earlier load.
                macBackup = GatewaySmsIP

                If Not IsDBNull(dtRow("colorCustomTratt")) Then customColorActive = dtRow("colorCustomTratt")
                If Not IsDBNull(dtRow("customColor1")) Then customColor1 = dtRow("customColor1")
                If Not IsDBNull(dtRow("customColor2")) Then customColor2 = dtRow("customColor2")

                ' nOpen is decrypted with the shared Criptazione instance and the resulting string
                ' converted to Integer; a value that does not decrypt to a number throws and ends
                ' the load here.
                If Not IsDBNull(dtRow("nOpen")) Then nOpen = _c.decryptString(dtRow("nOpen"))
                ' The nested If only runs the Trim test once the column is known to be non-null,
                ' so a blank vjkt is ignored instead of being decrypted.
                If Not IsDBNull(dtRow("vjkt")) Then If Trim(dtRow("vjkt")) <> "" Then _dateStringTrial = _c.decryptString(dtRow("vjkt"))
                If Not IsDBNull(dtRow("credenzialiInviate")) Then _credenzialiInviate = dtRow("credenzialiInviate")
                ' Same guarded decrypt as vjkt; the result is converted to Integer, so the
                ' decrypted text must be numeric.
                If Not IsDBNull(dtRow("xvjx")) Then If Trim(dtRow("xvjx")) <> "" Then _counterLogin = _c.decryptString(dtRow("xvjx"))
                If Not IsDBNull(dtRow("backupCloud")) Then _bakCloud = dtRow("backupCloud")
                If Not IsDBNull(dtRow("NonMostrareAvvCloud")) Then _nonMostrareAvvCloud = dtRow("NonMostrareAvvCloud")
                If Not IsDBNull(dtRow("pianoconticheck1")) Then pianoconticheck1 = dtRow("pianoconticheck1")
                If Not IsDBNull(dtRow("pianoconticheck2")) Then pianoconticheck2 = dtRow("pianoconticheck2")
                If Not IsDBNull(dtRow("pnPren")) Then pnPren = dtRow("pnPren")
                If Not IsDBNull(dtRow("opSwitch")) Then OpSwitch = dtRow("opSwitch")
                If Not IsDBNull(dtRow("conteggioSaldi")) Then conteggioSaldi = dtRow("conteggioSaldi")
                If Not IsDBNull(dtRow("dilataRighe")) Then NonDilatareRighePlanner = dtRow("dilataRighe")
                If Not IsDBNull(dtRow("giorniValOp")) Then giorniValOperatore = dtRow("giorniValOp")
                ' An empty fatturePath is treated like a null one, so storing "" keeps the path
                ' already in memory rather than resetting to the Desktop default.
                If Not IsDBNull(dtRow("fatturePath")) Then If dtRow("fatturePath") <> "" Then pathFatture = dtRow("fatturePath")
                If Not IsDBNull(dtRow("invertiClienti")) Then _invertiComboClienteSetting = dtRow("invertiClienti")
                If Not IsDBNull(dtRow("facsimilefattura")) Then _facsimilefatture = dtRow("facsimilefattura")
                If Not IsDBNull(dtRow("notificaAvvisiApp")) Then _notificaAvvisiAppLiberato = dtRow("notificaAvvisiApp")
                If Not IsDBNull(dtRow("scontomax_prodotti")) Then _scontomaxprodotti = dtRow("scontomax_prodotti")
                If Not IsDBNull(dtRow("giorniPrimaComplex")) Then _giorniprimacomplex = dtRow("giorniPrimaComplex")
                ' Copied from the row itself; since the query filtered on
                ' UtenteLoggato.CodiceCentro, this equals that code whenever a row is found.
                If Not IsDBNull(dtRow("idCentro")) Then _idCentro = dtRow("idCentro")
                If Not IsDBNull(dtRow("NotifyService")) Then _notifyService = dtRow("NotifyService")
                If Not IsDBNull(dtRow("mittentesms")) Then _mittenteSMS = dtRow("mittentesms")
                If Not IsDBNull(dtRow("scontrino_piva")) Then _pivapersScontrino = dtRow("scontrino_piva")
                If Not IsDBNull(dtRow("scontrino_mexpie")) Then _piedipaginascontrino = dtRow("scontrino_mexpie")
                If Not IsDBNull(dtRow("fiches_printOp")) Then _fiches_stampaOp = dtRow("fiches_printOp")
                If Not IsDBNull(dtRow("domenicacheck2")) Then _checkdomenica2 = dtRow("domenicacheck2")
                ' The stored integer becomes an ePaperSize by implicit conversion; an integer with
                ' no matching enum name is still accepted as that number.
                If Not IsDBNull(dtRow("formatoFatt")) Then _formatoFatt = dtRow("formatoFatt")
                If Not IsDBNull(dtRow("initialNfatt")) Then _nInitialFatt = dtRow("initialNfatt")
                If Not IsDBNull(dtRow("regimeForfettario")) Then _regimeForfettario = dtRow("regimeForfettario")
                If Not IsDBNull(dtRow("borsellino_conferma")) Then _borsellino_conferma = dtRow("borsellino_conferma")
                If Not IsDBNull(dtRow("fattEleRegime")) Then _fattEleRegime = dtRow("fattEleRegime")
                If Not IsDBNull(dtRow("fattElePiva")) Then _fattElePiva = dtRow("fattElePiva")
                If Not IsDBNull(dtRow("fattEleState")) Then _fattEleState = dtRow("fattEleState")
                If Not IsDBNull(dtRow("fattElePath")) Then _fattElePath = dtRow("fattElePath")
                If Not IsDBNull(dtRow("incSenzaLegApp")) Then _incSenzaLegameApp = dtRow("incSenzaLegApp")

                If Not IsDBNull(dtRow("riepApp_paperSizeEnabled")) Then _riepApp_papersizeEnabled = dtRow("riepApp_paperSizeEnabled")
                If Not IsDBNull(dtRow("riepApp_papersizeWidth")) Then _riepApp_papersizeWidth = dtRow("riepApp_papersizeWidth")
                If Not IsDBNull(dtRow("riepApp_papersizeHeight")) Then _riepApp_papersizeHeight = dtRow("riepApp_papersizeHeight")
                If Not IsDBNull(dtRow("riepApp_sizeFont")) Then _riepApp_sizeFont = dtRow("riepApp_sizeFont")

                If Not IsDBNull(dtRow("maximizeFormEnabled")) Then _maximizeFormEnabled = dtRow("maximizeFormEnabled")
                If Not IsDBNull(dtRow("cf")) Then _cf = dtRow("cf")

                If Not IsDBNull(dtRow("cancIncLogica")) Then _cancIncassiLogica = dtRow("cancIncLogica")
                If Not IsDBNull(dtRow("visDelAll")) Then _visDelAll = dtRow("visDelAll")

                If Not IsDBNull(dtRow("nRicevutaAutomatico")) Then _nRicevutaAutomatico = dtRow("nRicevutaAutomatico")

                If Not IsDBNull(dtRow("hideTotOp")) Then _hideTotaliOperatore = dtRow("hideTotOp")

                If Not IsDBNull(dtRow("hideDelOp")) Then _hideEliminaOperatore = dtRow("hideDelOp")

                If Not IsDBNull(dtRow("hideTotGestPag")) Then _hideTotGestPag = dtRow("hideTotGestPag")
                If Not IsDBNull(dtRow("hideCheckFriend")) Then _hideCheckFriend = dtRow("hideCheckFriend")

                If Not IsDBNull(dtRow("scontoInRiga")) Then _scontoInRiga = dtRow("scontoInRiga")
                _scontoInRiga = True
                If Not IsDBNull(dtRow("fontSize_fattura")) Then _fontSizeFattura = dtRow("fontSize_fattura")
                If Not IsDBNull(dtRow("caricoMarcaDaBollo")) Then _marcaDaBolloaCarico = dtRow("caricoMarcaDaBollo")

                ' This and the ipOrMac and typeCustomColor lines below convert a stored integer to
                ' an enum the same way, without checking it is a defined member.
                If Not IsDBNull(dtRow("tipoStampaRiepApp")) Then _TipoStampaRiepApp = dtRow("tipoStampaRiepApp")

                If Not IsDBNull(dtRow("ipOrMac")) Then _ipOrMac = dtRow("ipOrMac")

                ' The accented column names must match the table exactly; with Option Compare Text
                ' only string comparisons ignore case, not DataRow column lookup rules.
                If Not IsDBNull(dtRow("venerdìCheck")) Then _venerdìCheck = dtRow("venerdìCheck")
                If Not IsDBNull(dtRow("mercoledìCheck")) Then _mercoledìCheck = dtRow("mercoledìCheck")
                If Not IsDBNull(dtRow("venerdì2Check")) Then _venerdì2Check = dtRow("venerdì2Check")

                If Not IsDBNull(dtRow("typeCustomColor")) Then _typeCustomColor = dtRow("typeCustomColor")

                If Not IsDBNull(dtRow("creaFattCheck")) Then _creaFattCheckDefault = dtRow("creaFattCheck")
                If Not IsDBNull(dtRow("creaScontrCheck")) Then _creaScontrinoDefault = dtRow("creaScontrCheck")
                If Not IsDBNull(dtRow("_redimComboAppCheck")) Then _redimCheckBoxApp = dtRow("_redimComboAppCheck")
                If Not IsDBNull(dtRow("subnet")) Then _subnetSetting = dtRow("subnet")
                If Not IsDBNull(dtRow("MultiAppSameParameter")) Then _MultiAppSameParamaterAnswer = dtRow("MultiAppSameParameter")

                If Not IsDBNull(dtRow("showNewIncMenu")) Then _showNuovoIncassoInMenu = dtRow("showNewIncMenu")
                If Not IsDBNull(dtRow("showNewClMenu")) Then _showNuovoClienteInMenu = dtRow("showNewClMenu")

                If Not IsDBNull(dtRow("visProBono")) Then _enableProBono = dtRow("visProBono")
                If Not IsDBNull(dtRow("showNewBorsMenu")) Then _showNuovoBorsellinoInMenu = dtRow("showNewBorsMenu")

                If Not IsDBNull(dtRow("rivNome")) Then _rivNome = dtRow("rivNome")
                If Not IsDBNull(dtRow("rivTelefono")) Then _rivTelefono = dtRow("rivTelefono")
                If Not IsDBNull(dtRow("rivEmail")) Then _rivEmail = dtRow("rivEmail")
                If Not IsDBNull(dtRow("rivSitoWeb")) Then _rivSitoWeb = dtRow("rivSitoWeb")
                If Not IsDBNull(dtRow("rivIndirizzo")) Then _rivIndirizzo = dtRow("rivIndirizzo")
                If Not IsDBNull(dtRow("rivPrezziLink")) Then _rivListino = dtRow("rivPrezziLink")
                If Not IsDBNull(dtRow("rivFbPage")) Then _rivFbPage = dtRow("rivFbPage")
                If Not IsDBNull(dtRow("rivPsw")) Then _rivPsw = dtRow("rivPsw")
                If Not IsDBNull(dtRow("visLogoHome")) Then _visLogoHome = dtRow("visLogoHome")

                If Not IsDBNull(dtRow("formatoStampaNonFiscale")) Then _formatoStampaNonFiscale = dtRow("formatoStampaNonFiscale")
                If Not IsDBNull(dtRow("xScontrNonFisc")) Then _larghezzaCustomScontrNonFiscale = dtRow("xScontrNonFisc")
                If Not IsDBNull(dtRow("cassaAutomaticaPath")) Then _directoryCassaAutomatica = dtRow("cassaAutomaticaPath")
                If Not IsDBNull(dtRow("tipoInvioPromemoria")) Then _tipoInvioPromemoria = dtRow("tipoInvioPromemoria")
                If Not IsDBNull(dtRow("promemoriaDalle")) Then _promemoriaDalle = dtRow("promemoriaDalle")
                If Not IsDBNull(dtRow("promemoriaAlle")) Then _promemoriaAlle = dtRow("promemoriaAlle")
                If Not IsDBNull(dtRow("notRestorePuntiFedelta")) Then _notRestorePuntiFedelta = dtRow("notRestorePuntiFedelta")
                If Not IsDBNull(dtRow("hideIVAFattNonFisc")) Then _HideIVAOnFatturaNonFiscale = dtRow("hideIVAFattNonFisc")

                ' Unlike the other columns, a null here explicitly clears the field, so a reload
                ' after the attachment is removed does not keep the earlier value.
                If Not IsDBNull(dtRow("allegatoMarketing")) Then _allMarketing = dtRow("allegatoMarketing") Else _allMarketing = String.Empty

                If Not IsDBNull(dtRow("StampaSaldoPuntiScontrinoFiscale")) Then _stampaSaldoPuntiScontrinoFiscale = dtRow("StampaSaldoPuntiScontrinoFiscale")

                ' AndAlso stops evaluation on DBNull, so the comparison with String.Empty is only
                ' made on a real string; both null and "" lead to the all-days default.
                If Not IsDBNull(dtRow("dayAbilitatiPromemoriaApp")) AndAlso dtRow("dayAbilitatiPromemoriaApp") <> String.Empty Then
                    ' The column holds a JSON array of GiornoDellaSettimana objects deserialised
                    ' by Newtonsoft.Json; malformed JSON throws and the rest of the load is
                    ' skipped.
                    _giorniAbilitatiPromemoriaApp = Newtonsoft.Json.JsonConvert.DeserializeObject(Of PromemoriaAppuntamenti.GiornoDellaSettimana())(dtRow("dayAbilitatiPromemoriaApp"))
                Else
                    ' Default: one entry per weekday from Monday to Sunday, each created with
                    ' True, so all seven days are enabled.
                    _giorniAbilitatiPromemoriaApp = {
                        New PromemoriaAppuntamenti.GiornoDellaSettimana(DayOfWeek.Monday, True),
                        New PromemoriaAppuntamenti.GiornoDellaSettimana(DayOfWeek.Tuesday, True),
                        New PromemoriaAppuntamenti.GiornoDellaSettimana(DayOfWeek.Wednesday, True),
                        New PromemoriaAppuntamenti.GiornoDellaSettimana(DayOfWeek.Thursday, True),
                        New PromemoriaAppuntamenti.GiornoDellaSettimana(DayOfWeek.Friday, True),
                        New PromemoriaAppuntamenti.GiornoDellaSettimana(DayOfWeek.Saturday, True),
                        New PromemoriaAppuntamenti.GiornoDellaSettimana(DayOfWeek.Sunday, True)
                    }
                End If

                ' A zero-length blob is skipped, leaving gdprImage at its previous value; a null
                ' one is skipped the same way.
                If Not IsDBNull(dtRow("gdprFile")) Then
                    Dim BytesImmagine() As Byte = dtRow("gdprFile")
                    If BytesImmagine.Length > 0 Then
                        gdprImage = byteArrayToImage(BytesImmagine)
                    End If
                End If

                If Not IsDBNull(dtRow("delayTimbro")) Then _delayTimbro = dtRow("delayTimbro")

                ' Ver is cast to Software.DestinatarioSoftware and stored on Update.SW; only
                ' Parrucchieri and Toilettatura also change ID and NomeSoft, any other value
                ' leaves those two as they were.
                If Not IsDBNull(dtRow("Ver")) Then
                    Update.SW.Destination = CType(dtRow("Ver"), Software.DestinatarioSoftware)
                    If Update.SW.Destination = Software.DestinatarioSoftware.Parrucchieri Then
                        Update.SW.ID = 10
                        Update.SW.NomeSoft = "IxneTo(Parrucchieri)"
                    ElseIf Update.SW.Destination = Software.DestinatarioSoftware.Toilettatura Then
                        Update.SW.ID = 12
                        Update.SW.NomeSoft = "IxneTo(Toilettatura)"
                    End If
                End If

                ' server.txt is read inside the row loop, so it is read once per matching row and
                ' not at all when no row matches; ReadLine yields Nothing for lines missing from a
                ' short file.
                If System.IO.File.Exists(Application.StartupPath & "\server.txt") Then
                    serverMode = True
                    Dim SR As StreamReader = New StreamReader(Application.StartupPath & "\server.txt")
                    serverIP = SR.ReadLine
                    serverIstance = SR.ReadLine
                    serverDbName = SR.ReadLine
                    serverUser = SR.ReadLine
                    serverPass = SR.ReadLine
                    SR.Close()
                    ' alternativeDatabase overrides only the database name; IP, instance, user and
                    ' password still come from the file.
                    If alternativeDatabase <> "" Then
                        serverDbName = alternativeDatabase
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any exception in the query or in a conversion ends the whole load here; fields
            ' assigned before the failure keep their new values and the rest keep their old ones.
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Saves the main centre details; the parameters NomeCliente, PIVA, BackupValue and ColorTheme
    ''' shadow the module fields of the same names, so inside this method those names mean the
    ''' arguments, and the fields change only through the reload.
    ''' </summary>
    Public Sub AggiornaImpostazioni(ByVal Conn As SqlCeConnection, ByVal NomeCliente As String, PIVA As String, ByVal BackupValue As Boolean, ColorTheme As Integer, ByVal Apertura As Integer, ByVal Chiusura As Integer, ByVal IVA As Decimal, ByVal Valuta As String, ByVal _disStamp As Boolean, ByVal codiceRapp As String, ByVal codicefiscale As String)
        ' One statement updates eleven columns of the centre's row; columns not listed, such as
        ' Logo, are left untouched.
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET Nome=@Nome,PIVA=@PIVA,DoBackup=@DoBackup, ColorTheme=@ColorTheme, Apertura=@Apertura, Chiusura=@Chiusura, IVA=@IVA, SimboloValuta=@Valuta, DisStampFisc=@DisStampFisc, rapp=@codrap, cf=@cf where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@Nome", NomeCliente)
            .AddWithValue("@PIVA", PIVA)
            .AddWithValue("@DoBackup", BackupValue)
            .AddWithValue("@ColorTheme", ColorTheme)
            .AddWithValue("@Apertura", Apertura)
            .AddWithValue("@Chiusura", Chiusura)
            .AddWithValue("@IVA", IVA)
            .AddWithValue("@Valuta", Valuta)
            .AddWithValue("@DisStampFisc", _disStamp)
            .AddWithValue("@codrap", codiceRapp)
            ' SqlCe matches parameters by name, so adding @idCentro before @cf, unlike their order
            ' in the SQL text, makes no difference.
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
            .AddWithValue("@cf", codicefiscale)
        End With

        ' The reload sits in the same Try as the update, so if the UPDATE throws the fields are
        ' not refreshed and keep their earlier values.
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            ' Reloading on a new connection built from Conn's string lets the fields pick up the
            ' values just written, including the ones this statement did not touch.
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            ' Runs on success and failure alike, closing the caller's Conn if the update left it
            ' open; a Conn already closed is left as is.
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Every text value is trimmed before storing, so "  abc " is saved as "abc" and the reload
    ''' puts the trimmed value into the _riv fields.
    ''' </summary>
    Public Sub AggiornaImpostazioniRivenditore(ByVal Conn As SqlCeConnection, _rivNome As String, _rivTelefono As String, _rivEmail As String, _rivSitoWeb As String, _rivIndirizzo As String, _rivPrezzi As String, _rivFbPage As String, _rivPsw As String)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET rivNome=@rivNome, rivTelefono=@rivTelefono, 
                                    rivEmail=@rivEmail, rivSitoWeb=@rivSitoWeb, rivIndirizzo=@rivIndirizzo, 
                                    rivPrezziLink=@rivPrezziLink, rivFbPage=@rivFbPage, rivPsw=@rivPsw  where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@rivNome", Trim(_rivNome))
            .AddWithValue("@rivTelefono", Trim(_rivTelefono))
            .AddWithValue("@rivEmail", Trim(_rivEmail))
            .AddWithValue("@rivSitoWeb", Trim(_rivSitoWeb))
            .AddWithValue("@rivIndirizzo", Trim(_rivIndirizzo))
            .AddWithValue("@rivPrezziLink", Trim(_rivPrezzi))
            .AddWithValue("@rivFbPage", Trim(_rivFbPage))
            .AddWithValue("@rivPsw", Trim(_rivPsw))
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With

        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes only the Check4Imp flag, which the reload copies into Check4Import.
    ''' </summary>
    Public Sub AggiornaCheck4Imp(ByVal Conn As SqlCeConnection, _checkImp As Boolean)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET Check4Imp=@checkImp where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@checkImp", _checkImp)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With

        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Updates the four electronic-invoice columns in one statement; the reload fills
    ''' _fattEleRegime, _fattElePiva, _fattEleState and _fattElePath from them.
    ''' </summary>
    Public Sub updateFattEleSetting(ByVal Conn As SqlCeConnection, _regime As Integer, _piva As String, _state As Boolean, _path As String)
        Dim CSSState1 As New SqlCeCommand("UPDATE  Impostazioni  SET fattEleRegime=@regime, fattElePiva=@piva, fattEleState=@state, fattElePath=@path where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@regime", _regime)
            .AddWithValue("@piva", _piva)
            .AddWithValue("@state", _state)
            .AddWithValue("@path", _path)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With

        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Stores only the date part of _D, so 12/03 15:40 is saved as 12/03 00:00.
    ''' </summary>
    Public Sub AggiornaDataImportazionePN(ByVal Conn As SqlCeConnection, _D As Date)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET dataImpPN=@r WHERE idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@r", _D.Date)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            ' The empty Then branch makes this the same as closing Conn only when it is open, as
            ' in the other methods.
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores n in the nOpen column exactly as passed; the loader later runs that column through
    ''' decryptString and converts the result to Integer.
    ''' </summary>
    Public Sub UpdateNumOpen(ByVal Conn As SqlCeConnection, n As String)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET nOpen=@n where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", n)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Single-flag update of NotifyService, reloaded into _notifyService.
    ''' </summary>
    Public Sub UpdateNotifyService(ByVal Conn As SqlCeConnection, n As Boolean)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET NotifyService=@n where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", n)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores the directory text for cassaAutomaticaPath; the reload replaces the "C:\Cashmatic"
    ''' default whenever the column is non-null.
    ''' </summary>
    Public Sub UpdateCassaAutomaticaDir(ByVal Conn As SqlCeConnection, dir As String)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET cassaAutomaticaPath=@n where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", dir)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Writes the maximum product discount; the loader reads it back into _scontomaxprodotti, whose
    ''' default is 100.
    ''' </summary>
    Public Sub UpdateScontoMaxProdotti(ByVal Conn As SqlCeConnection, n As Integer)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET scontomax_prodotti=@n where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", n)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Updates the two receipt columns together, so a caller changing one must pass the current
    ''' value of the other.
    ''' </summary>
    Public Sub UpdateScontrinoNonFiscale(ByVal Conn As SqlCeConnection, piva As String, mexpie As String)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET scontrino_piva=@piva, scontrino_mexpie=@mexpie where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@piva", piva)
            .AddWithValue("@mexpie", mexpie)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes notificaAvvisiApp, reloaded into _notificaAvvisiAppLiberato.
    ''' </summary>
    Public Sub UpdateNotificaAppuntamentiLiberati(ByVal Conn As SqlCeConnection, n As Boolean)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET notificaAvvisiApp=@n where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", n)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Saves invoice options in one statement; passing "" for n stores an empty path, which the
    ''' loader then ignores, so pathFatture keeps the folder it already had.
    ''' </summary>
    Public Sub UpdateFatturePath(ByVal Conn As SqlCeConnection, n As String, fac As Boolean, formatofatt As Integer, initN As Integer, regimeForfettario As Boolean, fontSize As Integer, _caricoMarca As Boolean)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET fatturePath=@n, facsimilefattura=@fac, formatoFatt=@ff, initialNfatt=@if, regimeForfettario=@rf, fontSize_fattura=@fs, caricoMarcaDaBollo=@cMdb  where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", n)
            .AddWithValue("@fac", fac)
            ' Parameters are added out of SQL order; SqlCe binds them by name, so the order here
            ' does not matter.
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
            .AddWithValue("@ff", formatofatt)
            .AddWithValue("@if", initN)
            .AddWithValue("@rf", regimeForfettario)
            .AddWithValue("@fs", fontSize)
            .AddWithValue("@cMdb", _caricoMarca)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Changes the client combo ordering flag and, on success, drops the shared client table before
    ''' reloading settings.
    ''' </summary>
    Public Sub UpdateinvertiClienti(ByVal Conn As SqlCeConnection, n As Boolean)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET invertiClienti=@n where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", n)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            ' Setting dtPublic._dtClientiPublic to Nothing happens only after the UPDATE succeeds,
            ' so the cached client table is kept if the write fails.
            dtPublic._dtClientiPublic = Nothing
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The value is encrypted with the shared Criptazione instance before storing, matching the
    ''' decryptString call the loader applies to vjkt.
    ''' </summary>
    Public Sub UpdateStringaTrial(ByVal Conn As SqlCeConnection, n As String)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET vjkt=@n where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", _c.encryptString(n))
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores the selected operator id in opSwitch; the reload copies it into OpSwitch.
    ''' </summary>
    Friend Sub AggioraOperatoreSwitch(Conn As SqlCeConnection, idSwitch As Integer)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET opSwitch=@n where idCentro=@idCentro ", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", idSwitch)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Takes no connection argument: the command runs on a new SqlCeConnection made from the
    ''' connection string of the Conn visible here, and the Finally closes that Conn if open.
    ''' </summary>
    Friend Sub AggioraGiorniValOpeartore(day As Integer)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET giorniValOp=@n where idCentro=@idCentro", New SqlCeConnection(Conn.ConnectionString))
        With CSSQL.Parameters
            .AddWithValue("@n", day)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Encrypts n before storing it in xvjx, the column the loader decrypts into _counterLogin.
    ''' </summary>
    Public Sub UpdateLoginCounter(ByVal Conn As SqlCeConnection, n As String)
        Dim CSSQL As New SqlCeCommand("UPDATE Impostazioni SET xvjx=@n where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", _c.encryptString(n))
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Updates only the centre's name; the loader copies Nome into NomeCliente without a DBNull
    ''' check, so passing Nothing here makes the next load stop at that line.
    ''' </summary>
    Public Sub UpdateNomeCliente(ByVal Conn As SqlCeConnection, n As String)
        Dim CSSQL As New SqlCeCommand("UPDATE  Impostazioni  SET Nome=@n where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", n)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes the credenzialiInviate flag, read back into _credenzialiInviate.
    ''' </summary>
    Public Sub UpdateCredenzialiInviateCheck(ByVal Conn As SqlCeConnection, n As Boolean)
        Dim CSSQL As New SqlCeCommand("UPDATE  Impostazioni  SET credenzialiInviate=@n where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@n", n)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Saves both chart-of-accounts checks and the balance-count choice in one statement.
    ''' </summary>
    Public Sub updatecheckpianoconti(ByVal Conn As SqlCeConnection, c1 As Boolean, c2 As Boolean, s As Integer)
        Dim CSSQL As New SqlCeCommand("UPDATE  Impostazioni  SET pianoconticheck1=@c1, pianoconticheck2=@c2, conteggioSaldi=@s where idCentro=@idCentro", Conn)
        With CSSQL.Parameters
            .AddWithValue("@c1", c1)
            .AddWithValue("@c2", c2)
            .AddWithValue("@s", s)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSQL)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSQL, "")
        Finally
            If Conn.State <> ConnectionState.Open Then
            Else
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites server.txt beside the executable with five lines in the order the loaders read
    ''' them: IP, instance, database name, user, password; Conn and servermode take no part, and no
    ''' reload follows, so the server fields change only at the next load.
    ''' </summary>
    Public Sub AggiornaImpostazioniServer(ByVal Conn As SqlCeConnection, ByVal serverIp As String, ByVal serveristance As String, ByVal serverdbname As String, ByVal serveruser As String, ByVal serverpass As String, ByVal servermode As Boolean)
        ' File.CreateText replaces any existing server.txt, so the file never keeps lines from an
        ' earlier write.
        Dim SW As StreamWriter = File.CreateText(Application.StartupPath & "\server.txt")
        SW.WriteLine(serverIp)
        SW.WriteLine(serveristance)
        SW.WriteLine(serverdbname)
        SW.WriteLine(serveruser)
        SW.WriteLine(serverpass)
        SW.Close()
    End Sub
    ''' <summary>
    ''' Stores the radio-button choice for receipts in radioIncassi, reloaded into the module field
    ''' of the same name.
    ''' </summary>
    Public Sub AggiornaImpostazioniRadioIncassi(ByVal Conn As SqlCeConnection, ByVal radio As Integer)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET radioIncassi=@r where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@r", radio)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Saves the SMS gateway switch, address and ip/mac mode together; the reload also refreshes
    ''' macBackup from the new GatewaySmsIP.
    ''' </summary>
    Friend Sub AggiornaImpostazioniGatewaySms(ByVal Conn As SqlCeConnection, active As Boolean, ip_value As String, _ipMac As ipOrMac)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET SmsGatewayAct=@act, GatewaySmsIP=@ip, ipOrMac=@ipormac where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@ip", ip_value)
            .AddWithValue("@act", active)
            ' The enum is passed as a parameter value; the loader reads the stored number back
            ' into _ipOrMac.
            .AddWithValue("@ipormac", _ipMac)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes the ContaIncQuad flag; the argument is named radio but holds a Boolean.
    ''' </summary>
    Public Sub AggiornaImpostazioniContaIncQuad(ByVal Conn As SqlCeConnection, ByVal radio As Boolean)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET ContaIncQuad=@r where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@r", radio)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores pnPren, reloaded into the field of the same name.
    ''' </summary>
    Friend Sub AggiornaImpostazioniPrenotatiPrimaNota(Conn As SqlCeConnection, radio As Boolean)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET pnPren=@r where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@r", radio)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Saves the descending-order flag for the prima nota list in OrdPNdesc.
    ''' </summary>
    Public Sub AggiornaImpostazioniOrdinamentoPN(ByVal Conn As SqlCeConnection, ByVal radio As Boolean)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET OrdPNdesc=@r where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@r", radio)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the product VAT preference into prefIVAProd, reloaded into preferenzaIVAProd.
    ''' </summary>
    Public Sub AggiornaImpostazioniIVAProdotti(ByVal Conn As SqlCeConnection, ByVal radio As Integer)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET prefIVAProd=@r where idCentro=@idCentro ", Conn)
        With CSSState1.Parameters
            .AddWithValue("@r", radio)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes radioTrVen, reloaded into radioTrVenduti.
    ''' </summary>
    Public Sub AggiornaImpostazioniRadioTrattamentiVenduti(ByVal Conn As SqlCeConnection, ByVal radio As Integer)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET radioTrVen=@r where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@r", radio)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Takes its values from the module fields themselves, not from arguments, so callers assign
    ''' COM, the logo sizes, the stored credentials and the display flags first and then call this
    ''' to persist them.
    ''' </summary>
    Public Sub AggiornaImpostazioniMySettings(ByVal Conn As SqlCeConnection)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET COM=@com, CarScarAutomatico=@carscar, AvvioRapido=@avvR, SkipIntro=@skipIn, VisualMode=@visualM, AccessLogo=@accessL, LogoW=@w, LogoH=@h, remUser=@rUser, remPass=@rPass, showMex1=@sm1, showMex2=@sm2, CatTrattFilter=@ctf, logoact=@logoact, visNews=@visN, visLogoHome=@visLogoHome where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@com", COM)
            .AddWithValue("@carscar", CarScarAutomatico)
            .AddWithValue("@avvR", AvvioRapido)
            .AddWithValue("@skipIn", SkipIntro)
            .AddWithValue("@visualM", VisualMode)
            .AddWithValue("@accessL", AccessLogo)
            .AddWithValue("@w", LogoW)
            .AddWithValue("@h", LogoH)
            .AddWithValue("@rUser", remUser)
            .AddWithValue("@rPass", remPass)
            .AddWithValue("@sm1", showMex1)
            .AddWithValue("@sm2", showMex2)
            .AddWithValue("@ctf", cattrattfilter)
            .AddWithValue("@logoact", LogoActive)
            .AddWithValue("@visN", visNews)
            .AddWithValue("@visLogoHome", _visLogoHome)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Converts the new image to bytes and stores it in the Logo column; the reload rebuilds Logo
    ''' from those bytes through byteArrayToImage.
    ''' </summary>
    Public Sub AggiornaImpostazioniLogo(ByVal Conn As SqlCeConnection, ByVal LogoNuovo As Image)
        ' The conversion runs before the Try, so an exception from ImageConverter reaches the
        ' caller instead of Stack.CatchError, and the Finally does not run.
        Dim BytesLogo() As Byte = converter.ConvertTo(LogoNuovo, GetType(Byte()))
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET Logo=@Logo where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@Logo", BytesLogo)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try

            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Stores the raw bytes as given; an empty array is saved but the loader skips zero-length
    ''' blobs, so gdprImage keeps its earlier image after the reload.
    ''' </summary>
    Public Sub AggiornaFileGDPR_Impostazioni(ByVal Conn As SqlCeConnection, ByVal fileNuovo As Byte())
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET gdprFile=@gdpr where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@gdpr", fileNuovo)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes the cloud backup flag and the flag for hiding its notice, reloaded into _bakCloud and
    ''' _nonMostrareAvvCloud.
    ''' </summary>
    Public Sub AggiornaImpostazioniBackupCloud(ByVal Conn As SqlCeConnection, bakCloud As Boolean, avv As Boolean)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET backupCloud=@bakCloud, NonMostrareAvvCloud=@avv where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@bakCloud", bakCloud)
            .AddWithValue("@avv", avv)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies the loaded Logo into the given PictureBox; it does not reload, so it shows whatever
    ''' the last CaricaDatiImpostazioni left in Logo.
    ''' </summary>
    Public Sub AggiornaForm(ByVal LogoPictureBox As PictureBox)
        LogoPictureBox.Image = Logo
    End Sub
    ''' <summary>
    ''' Funzione per convertire un array di byte in un'immagine.
    ''' </summary>
    ''' <param name="byteArrayIn">
    ''' Array di byte da convertire in immagine
    ''' </param>
    ''' <returns>
    ''' Immagine convertita
    ''' </returns>
    ''' <remarks>Uso: convertire un'immagine codificata in byte in una immagine</remarks>
    Function byteArrayToImage(ByVal byteArrayIn As Byte()) As Image
        Dim ms As New MemoryStream(byteArrayIn)
        ' The MemoryStream is kept open because an image created by Image.FromStream needs its
        ' stream for its whole lifetime; disposing it here would make later drawing or saving of
        ' the image fail. Bytes that are not a valid image make FromStream throw.
        Dim returnImage As Image = Image.FromStream(ms)
        Return returnImage
    End Function
    ''' <summary>
    ''' Saves mail server settings and SMS options; the SMTP port is stored as text, matching the
    ''' String field SMTPPortComp it is reloaded into.
    ''' </summary>
    Public Sub AggiornaImpostazioniSMSeEmail(ByVal Conn As SqlCeConnection, ByVal _mail As String, ByVal _pass As String, ByVal _smtps As String, ByVal _smtpp As String, ByVal _ssl As Boolean, ByVal _tiposms As Integer, mittentesms As String)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET EmailComp=@mail, PasswordComp=@pass, SMTPServerComp=@smtpserver, SMTPPortComp=@smtpport,SSLComp=@ssl,TipoSMS=@tiposms,mittentesms=@mittentesms where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@mail", _mail)
            .AddWithValue("@pass", _pass)
            .AddWithValue("@smtpserver", _smtps)
            .AddWithValue("@smtpport", _smtpp)
            .AddWithValue("@ssl", _ssl)
            .AddWithValue("@tiposms", _tiposms)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
            .AddWithValue("@mittentesms", mittentesms)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes the four backup columns in one statement; the reload copies them into BackupEnabled,
    ''' BackupData, BackupPath and BackupPathDefault.
    ''' </summary>
    Public Sub AggiornaImpostazioniBackup(ByVal Conn As SqlCeConnection, ByVal _bEn As Boolean, ByVal _bData As Date, ByVal _bPath As String, ByVal _bPathDefault As String)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET BackupEnabled=@bEnable, BackupData=@bData, BackupPath=@bPath, BackupPathDefault=@bPathDef where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@bEnable", _bEn)
            .AddWithValue("@bData", _bData)
            .AddWithValue("@bPath", _bPath)
            .AddWithValue("@bPathDef", _bPathDefault)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Stores AllowMultiApp, reloaded into AllowMultiAppSetting.
    ''' </summary>
    Public Sub AggiornaImpostazioniMultiApp(ByVal Conn As SqlCeConnection, ByVal _bEn As Boolean)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET AllowMultiApp=@bEnable where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@bEnable", _bEn)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Saves the maximised-form flag and the subnet text, reloaded into _maximizeFormEnabled and
    ''' _subnetSetting.
    ''' </summary>
    Public Sub AggiornaImpostazioniAvanzate(ByVal Conn As SqlCeConnection, ByVal _maximized As Boolean, _subsetting As String)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET maximizeFormEnabled=@max, subnet=@subSetting where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@max", _maximized)
            .AddWithValue("@subSetting", _subsetting)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Saves the appointment search filters and related planner flags in one statement; _dilata
    ''' goes to dilataRighe, which the loader puts into NonDilatareRighePlanner.
    ''' </summary>
    Public Sub AggiornaImpostazioniMotoreDiRicerca(ByVal Conn As SqlCeConnection, ByVal _fTr As Boolean, ByVal _fCa As Boolean, ByVal _fMa As Boolean, ByVal _anApp As Boolean, ByVal _ask As Boolean, ByVal _redimCmb As Boolean, ByVal multiAppSameSetting As Boolean, _dilata As Boolean)
        Dim CSSState1 As New SqlCeCommand("UPDATE Impostazioni SET FiltroTrattamento=@ft, FiltroCabine=@fc, FiltroMacchinari=@fm, AnotherApp=@anApp, AskSearchApp=@ask, _redimComboAppCheck=@appcheck, MultiAppSameParameter=@masp, dilataRighe=@dl where idCentro=@idCentro", Conn)
        With CSSState1.Parameters
            .AddWithValue("@ft", _fTr)
            .AddWithValue("@fc", _fCa)
            .AddWithValue("@fm", _fMa)
            .AddWithValue("@anApp", _anApp)
            .AddWithValue("@ask", _ask)
            .AddWithValue("@idCentro", UtenteLoggato.CodiceCentro)
            .AddWithValue("@appcheck", _redimCmb)
            .AddWithValue("@masp", multiAppSameSetting)
            .AddWithValue("@dl", _dilata)
        End With
        Try
            Dim dbInterface As New dbInterface.dbInterface
            dbInterface.ConvertSqlCeToInterface(CSSState1)
            CaricaDatiImpostazioni(New SqlCeConnection(Conn.ConnectionString))
        Catch ex As Exception
            Stack.CatchError(ex, CSSState1, "")
        Finally
            If Conn.State = ConnectionState.Open Then
                Conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Lighter loader that reads only the server file, the centre name and PIVA, and the
    ''' Parrucchieri case of Ver, for use when the full settings are not needed.
    ''' </summary>
    Sub CaricaDatiImpostazioniMinimale(ByVal Conn As SqlCeConnection)
        ' Here server.txt is read before and independently of the query, so the server fields are
        ' set even when the table has no rows; the fields are qualified with IxneTo.
        If System.IO.File.Exists(Application.StartupPath & "\server.txt") Then
            IxneTo.serverMode = True
            Dim SR As StreamReader = New StreamReader(Application.StartupPath & "\server.txt")
            serverIP = SR.ReadLine
            serverIstance = SR.ReadLine
            serverDbName = SR.ReadLine
            serverUser = SR.ReadLine
            serverPass = SR.ReadLine
            SR.Close()
            If IxneTo.alternativeDatabase <> "" Then
                serverDbName = IxneTo.alternativeDatabase
            End If
        End If

        Dim dbInterface As New dbInterface.dbInterface
        ' No idCentro filter, so every row of the table is visited and the Nome and PIVA of the
        ' last row returned remain in the fields.
        Dim selectClient As String = "SELECT Impostazioni.* FROM Impostazioni "
        Dim CommandSQL As New SqlCeCommand(selectClient, New SqlCeConnection(Conn.ConnectionString))

        Try
            Dim dt As DataTable = dbInterface.ConvertSqlCeToInterfaceDataTable(CommandSQL)

            For Each dtRow As DataRow In dt.Rows
                ' Read without DBNull checks, so a null name or PIVA throws and the loop stops in
                ' the Catch below.
                NomeCliente = dtRow("Nome")
                PIVA = dtRow("PIVA")
                ' Unlike the full loader, only the Parrucchieri value sets ID and NomeSoft;
                ' Toilettatura updates Destination alone.
                If Not IsDBNull(dtRow("Ver")) Then
                    Update.SW.Destination = CType(dtRow("Ver"), Software.DestinatarioSoftware)
                    If Update.SW.Destination = Software.DestinatarioSoftware.Parrucchieri Then
                        Update.SW.ID = 10
                        Update.SW.NomeSoft = "IxneTo(Parrucchieri)"
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure, from the query or a conversion, ends the minimal load here; the server
            ' fields read above are already set by then.
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

End Module
