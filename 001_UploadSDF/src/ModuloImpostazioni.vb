' Holds the application's settings as public module fields with built-in defaults, and refreshes
' them from the Impostazioni table of a SQL Server Compact database. CaricaDatiImpostazioni reads
' the first row and copies its columns into the fields. Most columns go through an IsDBNull check,
' so a null keeps the field's default; a few are assigned directly. Any error is shown in a
' message box and is not rethrown. The passed connection is opened if needed and is always left
' closed afterwards, even if it was already open when the sub was called.
Imports System.Data.SqlServerCe
Imports System.Globalization

Module ModuloImpostazioni


    Public COM As String
    Public Logo As System.Drawing.Image = Nothing
    Public NomeCliente As String = Nothing
    Public PIVA As String = Nothing
    Public BackupValue As Boolean = False
    ''' <summary>
    ''' Assigning Nothing to a value type gives its zero value. ColorTheme, OrarioApertura,
    ''' OrarioChiusura and PercIVA start at 0, the Boolean fields assigned Nothing start as False,
    ''' and DataInvioComp starts at Date.MinValue (1 January 0001).
    ''' </summary>
    Public ColorTheme As Integer = Nothing
    Public OrarioApertura As Integer = Nothing
    Public OrarioChiusura As Integer = Nothing
    Public PercIVA As Decimal = Nothing
    Public SimboloValuta As String = Nothing
    Public InvioDefault As Integer = 1
    ''' <summary>
    ''' Like the other text defaults below, this string stays in use only when the matching column
    ''' is null.
    ''' </summary>
    Public MessaggioDefault As String = "Buongiorno [Nome] [Cognome] , il suo centro estetico [Nome centro] le augura buon compleanno!"
    Public MailComp As String = ""
    Public PassComp As String = ""
    Public SMTPServerComp As String = ""
    Public SMTPPortComp As String = ""
    Public DataInvioComp As Date = Nothing
    Public ServizioCompleanni As Boolean = Nothing
    Public SSLComp As Boolean = Nothing
    Public TipoSMS As Integer = 1
    Public IntestazioneRA As String = "Gentilissimo [Nome] [Cognome], il centro estetico [Nome centro], le ricorda gli appuntamenti presso la nostra struttura."
    Public TestoMarketing As String = "Gentilissimo [Nome] [Cognome], il centro estetico [Nome centro] le vuole presentare le ultime offerte. Per info chiama il:"
    Public OggettoMailMarketing As String = "Promozione da [Nome centro]"
    Public PortaUnAmicoEnabled As Boolean = True
    Public GuadagnaPunti As Decimal = Nothing
    Public GuadagnaPremio As Integer = 0
    Public PuntiAttivo As Boolean = False
    Public Periodicità As Boolean = True
    ''' <summary>
    ''' These dates are computed once, when the module is first initialized, not on each load.
    ''' Started on 15 March, the range is 15 March to 15 April. DateAdd clamps to the month's end,
    ''' so a start on 31 January gives 28 or 29 February.
    ''' </summary>
    Public PerioDal As Date = Today.Date
    Public PerioAl As Date = DateAdd(DateInterval.Month, 1, Today.Date)
    Public PuntismsEnabled As Boolean = False
    Public PuntismsText As String = "Gentilissimo [Nome] [Cognome] il centro [Nome centro] è lieta di comunicare che il nuovo saldo punti fedeltà è: [Punti]"
    Public DisattivaPermanentementeStampanteFiscale As Boolean = False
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
    ''' Defaults to the day before module initialization, until a non-null BackupData column
    ''' replaces it.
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

    Private converter As New ImageConverter()

    ''' <summary>
    ''' Expects the Impostazioni table to hold one settings row; only the first row returned is
    ''' read. Fields are overwritten in place, so a second call refreshes them.
    ''' </summary>
    Public Sub CaricaDatiImpostazioni(ByVal Conn As SqlCeConnection)
        Dim cmdPuntiSMS As New SqlCeCommand("SELECT Impostazioni.* FROM Impostazioni", Conn)
        Dim rdr As SqlCeDataReader = Nothing
        Try
            ' Opens only a closed connection, but the Finally block closes it in every case.
            If Conn.State <> ConnectionState.Open Then Conn.Open()
            rdr = cmdPuntiSMS.ExecuteReader
            ' The result of Read is ignored. If the table is empty, the first Item access throws,
            ' the Catch shows the message, and every field keeps its previous value.
            rdr.Read()
            ' Nome, PIVA, DoBackup, ColorTheme, Apertura, Chiusura and IVA are assigned without a
            ' null check. A null in any of them throws a conversion error, and every field after
            ' it stays unloaded.
            NomeCliente = rdr.Item("Nome")
            PIVA = rdr.Item("PIVA")

            BackupValue = rdr.Item("DoBackup")
            ColorTheme = rdr.Item("ColorTheme")


            OrarioApertura = rdr.Item("Apertura")
            OrarioChiusura = rdr.Item("Chiusura")

            PercIVA = rdr.Item("IVA")

            ' A null currency symbol falls back to the symbol of the machine's current region. For
            ' an Italian region this gives the euro sign.
            If IsDBNull(rdr.Item("SimboloValuta")) Then
                SimboloValuta = RegionInfo.CurrentRegion.CurrencySymbol
            Else
                SimboloValuta = rdr.Item("SimboloValuta")
            End If

            ' From here on each column is copied only when it is not null, so a null column keeps
            ' the field's initializer value or a value from an earlier load.
            If Not IsDBNull(rdr.Item("InvioDefault")) Then
                InvioDefault = rdr.Item("InvioDefault")
            End If
            If Not IsDBNull(rdr.Item("MessaggioDefault")) Then
                MessaggioDefault = rdr.Item("MessaggioDefault")
            End If

            If Not IsDBNull(rdr.Item("EmailComp")) Then
                MailComp = rdr.Item("EmailComp")
            End If
            If Not IsDBNull(rdr.Item("PasswordComp")) Then
                PassComp = rdr.Item("PasswordComp")
            End If
            If Not IsDBNull(rdr.Item("SMTPServerComp")) Then
                SMTPServerComp = rdr.Item("SMTPServerComp")
            End If
            If Not IsDBNull(rdr.Item("SMTPPortComp")) Then
                ' The port is kept as the column's text and is not converted to a number here.
                SMTPPortComp = rdr.Item("SMTPPortComp")
            End If
            ' If this column is null on the first load, the field stays Date.MinValue, which
            ' callers can take as "never sent".
            If Not IsDBNull(rdr.Item("DataInvioComp")) Then
                DataInvioComp = rdr.Item("DataInvioComp")
            End If
            If Not IsDBNull(rdr.Item("ServizioComp")) Then
                ServizioCompleanni = rdr.Item("ServizioComp")
            End If
            If Not IsDBNull(rdr.Item("SSLComp")) Then
                SSLComp = rdr.Item("SSLComp")
            End If
            If Not IsDBNull(rdr.Item("TipoSMS")) Then
                TipoSMS = rdr.Item("TipoSMS")
            End If
            If Not IsDBNull(rdr.Item("IntestazioneRA")) Then
                IntestazioneRA = rdr.Item("IntestazioneRA")
            End If
            If Not IsDBNull(rdr.Item("TestoMarketing")) Then
                TestoMarketing = rdr.Item("TestoMarketing")
            End If
            If Not IsDBNull(rdr.Item("OggMailMarketing")) Then
                OggettoMailMarketing = rdr.Item("OggMailMarketing")
            End If
            If Not IsDBNull(rdr.Item("PortaAmicoEnabled")) Then
                PortaUnAmicoEnabled = rdr.Item("PortaAmicoEnabled")
            End If

            If Not IsDBNull(rdr.Item("DisStampFisc")) Then
                DisattivaPermanentementeStampanteFiscale = rdr.Item("DisStampFisc")
            End If

            If Not IsDBNull(rdr.Item("GuadagnaPunti")) Then
                GuadagnaPunti = rdr.Item("GuadagnaPunti")
            End If
            If Not IsDBNull(rdr.Item("GuadagnaPremio")) Then
                GuadagnaPremio = rdr.Item("GuadagnaPremio")
            End If
            If Not IsDBNull(rdr.Item("PuntiAttivo")) Then
                PuntiAttivo = rdr.Item("PuntiAttivo")
            End If
            If Not IsDBNull(rdr.Item("Periodicità")) Then
                Periodicità = rdr.Item("Periodicità")
            End If
            If Not IsDBNull(rdr.Item("PerioDal")) Then
                PerioDal = rdr.Item("PerioDal")
            End If
            If Not IsDBNull(rdr.Item("PerioAl")) Then
                PerioAl = rdr.Item("PerioAl")
            End If
            If Not IsDBNull(rdr.Item("PuntiSMSEnabled")) Then
                PuntismsEnabled = rdr.Item("PuntiSMSEnabled")
            End If
            If Not IsDBNull(rdr.Item("PuntiSMSText")) Then
                PuntismsText = rdr.Item("PuntiSMSText")
            End If
            ' COM has no initializer, so a null column on the first load leaves it Nothing.
            If Not IsDBNull(rdr.Item("COM")) Then
                COM = rdr.Item("COM")
            End If

            If Not IsDBNull(rdr.Item("CarScarAutomatico")) Then
                CarScarAutomatico = rdr.Item("CarScarAutomatico")
            End If

            If Not IsDBNull(rdr.Item("AvvioRapido")) Then
                AvvioRapido = rdr.Item("AvvioRapido")
            End If

            If Not IsDBNull(rdr.Item("SkipIntro")) Then
                SkipIntro = rdr.Item("SkipIntro")
            End If

            If Not IsDBNull(rdr.Item("VisualMode")) Then
                VisualMode = rdr.Item("VisualMode")
            End If

            If Not IsDBNull(rdr.Item("AccessLogo")) Then
                AccessLogo = rdr.Item("AccessLogo")
            End If

            ' LogoW and LogoH stay 0 when their columns are null.
            If Not IsDBNull(rdr.Item("LogoW")) Then
                LogoW = rdr.Item("LogoW")
            End If

            If Not IsDBNull(rdr.Item("LogoH")) Then
                LogoH = rdr.Item("LogoH")
            End If

            If Not IsDBNull(rdr.Item("remUser")) Then
                remUser = rdr.Item("remUser")
            End If

            If Not IsDBNull(rdr.Item("remPass")) Then
                remPass = rdr.Item("remPass")
            End If

            If Not IsDBNull(rdr.Item("showMex1")) Then
                showMex1 = rdr.Item("showMex1")
            End If

            If Not IsDBNull(rdr.Item("showMex2")) Then
                showMex2 = rdr.Item("showMex2")
            End If

            If Not IsDBNull(rdr.Item("BackupEnabled")) Then
                BackupEnabled = rdr.Item("BackupEnabled")
            End If

            ' A non-null value replaces the yesterday default set at initialization.
            If Not IsDBNull(rdr.Item("BackupData")) Then
                BackupData = rdr.Item("BackupData")
            End If

            If Not IsDBNull(rdr.Item("BackupPath")) Then
                BackupPath = rdr.Item("BackupPath")
            End If

            If Not IsDBNull(rdr.Item("BackupPathDefault")) Then
                BackupPathDefault = rdr.Item("BackupPathDefault")
            End If

            If Not IsDBNull(rdr.Item("FiltroTrattamento")) Then
                FiltroTrattamento = rdr.Item("FiltroTrattamento")
            End If

            If Not IsDBNull(rdr.Item("FiltroCabine")) Then
                FiltroCabine = rdr.Item("FiltroCabine")
            End If

            If Not IsDBNull(rdr.Item("FiltroMacchinari")) Then
                FiltroMacchinari = rdr.Item("FiltroMacchinari")
            End If

            If Not IsDBNull(rdr.Item("AnotherApp")) Then
                AnotherApp = rdr.Item("AnotherApp")
            End If

            If Not IsDBNull(rdr.Item("AskSearchApp")) Then
                AskSearchApp = rdr.Item("AskSearchApp")
            End If

            If Not IsDBNull(rdr.Item("Check4Imp")) Then
                Check4Import = rdr.Item("Check4Imp")
            End If

            ' The column name CatTrattFilter and the field cattrattfilter differ only in case; VB
            ' matches field names without regard to case, but the column name goes to the reader
            ' as written.
            If Not IsDBNull(rdr.Item("CatTrattFilter")) Then
                cattrattfilter = rdr.Item("CatTrattFilter")
            End If

            If Not IsDBNull(rdr.Item("AllowMultiApp")) Then
                AllowMultiAppSetting = rdr.Item("AllowMultiApp")
            End If

            If Not IsDBNull(rdr.Item("DelApp")) Then
                DeleteAppPermission = rdr.Item("DelApp")
            End If

            ' Closes the reader on success. The Finally block repeats the cleanup so that the
            ' reader, command and connection are released on the error path too.
            rdr.Close()
        Catch ex As Exception
            ' The error is only displayed. The caller gets no signal of failure, and the fields
            ' read before the failing column keep their new values.
            MsgBox(ex.Message)
        Finally
            If rdr IsNot Nothing Then rdr.Close()
            cmdPuntiSMS.Dispose()
            ' Closes the connection whatever its state on entry, so a caller that passed an open
            ' connection must reopen it before using it again.
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

End Module
