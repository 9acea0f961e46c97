' Premium holds one on/off flag per optional module, and LoadPremiumSub sets them by reading the
' encrypted "sub" file beside the executable, one line per flag in a fixed order. Each line goes
' through VerificaSeAttivo, which decrypts it, binds it to the fifth character of the PIVA read
' from IxneTo.sdf, re-encrypts it, and looks for that exact string. It looks either among values
' under HKCU\Software\IxneTo_Premium or among the lines of add-on.ns, depending on the shared
' LockPremium instance. The publicVar and Update modules each expose one shared object: the
' Premium checked by every instance, and a Software record whose CheckUpdate compares the running
' version with a web service.
Imports System.IO
Imports System.Data.sqlserverce
Imports System.Data
Imports System.Drawing.Printing
Imports Microsoft.Win32

Public Class Premium

    ''' <summary>
    ''' Has no columns or rows until FilldtUnlock runs, which rebuilds it with two text columns.
    ''' </summary>
    Public dtUnlock As New DataTable
    ''' <summary>
    ''' This runs at construction, so every new Premium queries IxneTo.sdf. If no row is read or the
    ''' query fails, PIVA stays as an empty string.
    ''' </summary>
    Dim PIVA As String = ReturnPiva()
    ''' <summary>
    ''' Each module flag stays False until LoadPremiumSub assigns it, so an instance that never
    ''' loads reports every module as off.
    ''' </summary>
    Private _Stanze_Personale As Boolean
    Private _Upgrade_Calendar As Boolean
    Private _Incassi As Boolean
    Private _Analisi_Operatrici As Boolean
    Private _IxneTo_USB As Boolean
    Private _IxneTo_Cloud As Boolean
    Private _Fatturazione As Boolean
    Private _Scontrini As Boolean
    Private _Fatture_Passive As Boolean
    Private _SMS_Mail As Boolean
    Private _Pren_Online As Boolean
    Private _Backup_USB As Boolean
    Private _Backup_Cloud As Boolean
    Private _Storico_Magazzino As Boolean
    Private _Logo As Boolean
    Private _StampaAppuntamenti As Boolean
    Private _PrimaNota As Boolean
    Private _Quadratura As Boolean
    Private _Punti As Boolean
    Private _RiepilogoAppCl As Boolean
    Private _Marketing_cliente As Boolean
    Private _PortaAmico As Boolean
    Private _StampaScontrinoFiscale As Boolean
    Private _AllowMultiApp As Boolean
    Private _ModuloPausaPranzo As Boolean
    Private _ModuloTurni As Boolean
    Private _ImportaExcel As Boolean
    ''' <summary>
    ''' ConvertForMatch encrypts and VerificaSeAttivo decrypts with this same instance, so both
    ''' directions use one Criptazione object.
    ''' </summary>
    Dim crypt As New Criptazione

    ''' <summary>
    ''' This and every other module property is a plain get/set. Setting one from code writes no
    ''' registry value or file and is not checked against the licence data.
    ''' </summary>
    Public Property Stanze_Personale() As Boolean
        Get
            Return _Stanze_Personale
        End Get
        Set(value As Boolean)
            _Stanze_Personale = value
        End Set
    End Property

    Public Property Upgrade_Calendar() As Boolean
        Get
            Return _Upgrade_Calendar
        End Get
        Set(value As Boolean)
            _Upgrade_Calendar = value
        End Set
    End Property

    Public Property Incassi() As Boolean
        Get
            Return _Incassi
        End Get
        Set(value As Boolean)
            _Incassi = value
        End Set
    End Property

    Public Property Analisi_Operatrici() As Boolean
        Get
            Return _Analisi_Operatrici
        End Get
        Set(value As Boolean)
            _Analisi_Operatrici = value
        End Set
    End Property

    Public Property IxneTo_USB() As Boolean
        Get
            Return _IxneTo_USB
        End Get
        Set(value As Boolean)
            _IxneTo_USB = value
        End Set
    End Property

    Public Property IxneTo_Cloud() As Boolean
        Get
            Return _IxneTo_Cloud
        End Get
        Set(value As Boolean)
            _IxneTo_Cloud = value
        End Set
    End Property

    Public Property Fatturazione() As Boolean
        Get
            Return _Fatturazione
        End Get
        Set(value As Boolean)
            _Fatturazione = value
        End Set
    End Property

    Public Property Scontrini() As Boolean
        Get
            Return _Scontrini
        End Get
        Set(value As Boolean)
            _Scontrini = value
        End Set
    End Property

    Public Property Fatture_Passive() As Boolean
        Get
            Return _Fatture_Passive
        End Get
        Set(value As Boolean)
            _Fatture_Passive = value
        End Set
    End Property

    Public Property SMS_Mail() As Boolean
        Get
            Return _SMS_Mail
        End Get
        Set(value As Boolean)
            _SMS_Mail = value
        End Set
    End Property

    Public Property Pren_Online() As Boolean
        Get
            Return _Pren_Online
        End Get
        Set(value As Boolean)
            _Pren_Online = value
        End Set
    End Property

    Public Property Backup_USB() As Boolean
        Get
            Return _Backup_USB
        End Get
        Set(value As Boolean)
            _Backup_USB = value
        End Set
    End Property

    Public Property Backup_Cloud() As Boolean
        Get
            Return _Backup_Cloud
        End Get
        Set(value As Boolean)
            _Backup_Cloud = value
        End Set
    End Property

    Public Property Storico_Magazzino() As Boolean
        Get
            Return _Storico_Magazzino
        End Get
        Set(value As Boolean)
            _Storico_Magazzino = value
        End Set
    End Property

    Public Property Logo() As Boolean
        Get
            Return _Logo
        End Get
        Set(value As Boolean)
            _Logo = value
        End Set
    End Property

    Public Property StampaAppuntamenti() As Boolean
        Get
            Return _StampaAppuntamenti
        End Get
        Set(value As Boolean)
            _StampaAppuntamenti = value
        End Set
    End Property

    Public Property PrimaNota() As Boolean
        Get
            Return _PrimaNota
        End Get
        Set(value As Boolean)
            _PrimaNota = value
        End Set
    End Property

    Public Property Quadratura() As Boolean
        Get
            Return _Quadratura
        End Get
        Set(value As Boolean)
            _Quadratura = value
        End Set
    End Property

    Public Property Punti() As Boolean
        Get
            Return _Punti
        End Get
        Set(value As Boolean)
            _Punti = value
        End Set
    End Property

    Public Property RiepilogoAppCl() As Boolean
        Get
            Return _RiepilogoAppCl
        End Get
        Set(value As Boolean)
            _RiepilogoAppCl = value
        End Set
    End Property

    Public Property Marketing_cliente() As Boolean
        Get
            Return _Marketing_cliente
        End Get
        Set(value As Boolean)
            _Marketing_cliente = value
        End Set
    End Property

    Public Property PortaAmico() As Boolean
        Get
            Return _PortaAmico
        End Get
        Set(value As Boolean)
            _PortaAmico = value
        End Set
    End Property

    Public Property StampaScontrinoFiscale() As Boolean
        Get
            Return _StampaScontrinoFiscale
        End Get
        Set(value As Boolean)
            _StampaScontrinoFiscale = value
        End Set
    End Property

    Public Property AllowMultiApp() As Boolean
        Get
            Return _AllowMultiApp
        End Get
        Set(value As Boolean)
            _AllowMultiApp = value
        End Set
    End Property

    Public Property ModuloPausaPranzo() As Boolean
        Get
            Return _ModuloPausaPranzo
        End Get
        Set(value As Boolean)
            _ModuloPausaPranzo = value
        End Set
    End Property

    Public Property ModuloTurni() As Boolean
        Get
            Return _ModuloTurni
        End Get
        Set(value As Boolean)
            _ModuloTurni = value
        End Set
    End Property

    Public Property ImportaExcel() As Boolean
        Get
            Return _ImportaExcel
        End Get
        Set(value As Boolean)
            _ImportaExcel = value
        End Set
    End Property

    Public Sub LoadPremiumSub()
        ' If the sub file is absent, the StreamReader constructor throws FileNotFoundException
        ' before any flag is assigned.
        Dim sr As New IO.StreamReader(Application.StartupPath & "\sub")
        ' Stanze_Personale/Turni =================================================

        Stanze_Personale = VerificaSeAttivo(sr.ReadLine)
        ' Upgrade Calendario =====================================================

        Upgrade_Calendar = VerificaSeAttivo(sr.ReadLine)
        ' Incassi ================================================================

        Incassi = VerificaSeAttivo(sr.ReadLine)
        ' Analisi Operatrici =====================================================

        Analisi_Operatrici = VerificaSeAttivo(sr.ReadLine)
        ' Backup Software ========================================================


        IxneTo_USB = VerificaSeAttivo(sr.ReadLine)
        ' VerificaSeAttivo picks its source from LockPremium.IxneTo_USB. When this instance is
        ' LockPremium, the modules above IxneTo_USB, and IxneTo_USB itself, are checked against
        ' the registry while the flag is still False. From here on the value just set decides
        ' between the registry and add-on.ns.
        IxneTo_Cloud = VerificaSeAttivo(sr.ReadLine)
        ' Fatturazione  ==========================================================

        Fatturazione = VerificaSeAttivo(sr.ReadLine)
        ' Fatture passive ========================================================

        Scontrini = VerificaSeAttivo(sr.ReadLine)
        ' The heading above belongs to this line; the line just before it reads the Scontrini
        ' entry as a separate line of the file.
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
    End Sub
    ''' <summary>
    ''' Clearing rows and then columns first makes repeated calls leave exactly the 16 rows below,
    ''' not an appended duplicate set.
    ''' </summary>
    Friend Sub FilldtUnlock()
        dtUnlock.Rows.Clear()
        dtUnlock.Columns.Clear()
        dtUnlock.Columns.Add("CSblocco")
        dtUnlock.Columns.Add("CReg")
        dtUnlock.Rows.Add(New Object() {"a2k7", "zDXLwlcw7l0="})
        dtUnlock.Rows.Add(New Object() {"aoqm", "aoqmttfPKfpdy4lhJDFMlQ=="})
        dtUnlock.Rows.Add(New Object() {"eEBR", "eEBRbomnZdZPAy/Dn3gATA=="})
        dtUnlock.Rows.Add(New Object() {"nfSd", "nfSd6M4HYxAYWuXULbJa7Q=="})
        dtUnlock.Rows.Add(New Object() {"ZOyQ", "ZOyQaWtes2hDo5k80Jji0w=="})
        dtUnlock.Rows.Add(New Object() {"icX2", "+KWAr1OEyQ0="})
        dtUnlock.Rows.Add(New Object() {"L8GY", "L8GY3ZQdMDW1wnm5jDmIhABBR0Z+73fm"})
        dtUnlock.Rows.Add(New Object() {"ZAgl", "ZAgl3C3wQDcla++C/9sNwg=="})
        dtUnlock.Rows.Add(New Object() {"Dnbx", "DnbxXNEIk0KZp//prDyYCw=="})
        dtUnlock.Rows.Add(New Object() {"1+GX", "1+GXlndlzQWzYMfGbrM6snVRidMyaK2M"})
        dtUnlock.Rows.Add(New Object() {"xxpq", "xxpqsV5+Gwz0acPu7OR8FQ=="})
        dtUnlock.Rows.Add(New Object() {"sSpa", "sSpauovekEJavvY2cbrf0w=="})
        dtUnlock.Rows.Add(New Object() {"Ogwc", "OgwcW64XZGeaVW2XZBaYfsxQ0VnYtdF+"})
        dtUnlock.Rows.Add(New Object() {"lEKA", "lEKABCcEfGFqRyVtd9ey2Q=="})
        dtUnlock.Rows.Add(New Object() {"pHcX", "pHcXKxJU508="})
        dtUnlock.Rows.Add(New Object() {"bhTL", "bhTLi8QrjuANjTqY6zPsZw=="})
    End Sub

    ''' <summary>
    ''' Builds the string a stored entry must equal. It takes the text before the first "=" of the
    ''' decrypted line (the whole text if there is none), prefixes the PIVA character at index 4,
    ''' appends "=1" and encrypts the result. Example: decrypted "MOD=0" with PIVA "0123456789"
    ''' gives "4MOD=1" before encryption. The same sub line therefore matches different stored
    ''' strings for different PIVAs. PIVA must have at least five characters; with the empty string
    ''' left by a failed ReturnPiva, Chars(4) throws.
    ''' </summary>
    Private Function ConvertForMatch(deCrypt As String) As String
        Dim s As String = PIVA.Chars(4) & deCrypt.Split("=")(0) & "=1"
        Return crypt.encryptString(s)
    End Function

    ''' <summary>
    ''' Chooses its source from the shared LockPremium, not from Me. When LockPremium.IxneTo_USB is
    ''' False, it searches the registry key. When it is True, it searches add-on.ns. Either branch
    ''' returns False when its source is missing, and True on the first exact match.
    ''' </summary>
    Private Function VerificaSeAttivo(cryptstring As String) As Boolean
        If LockPremium.IxneTo_USB = False Then
            If ChiaveExist() = True Then
                ' GetValue receives the integer loop index, which VB converts to a value name, so
                ' only values named "0", "1", … up to ValueCount-1 are compared. Values under
                ' other names still raise the count but are never read. ChiaveExist has just
                ' confirmed the key exists, so the repeated OpenSubKey here does not return
                ' Nothing unless the key is removed in between.
                For i = 0 To Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True).ValueCount - 1
                    ' ConvertForMatch is recomputed on every iteration; the result is the same
                    ' each time because it depends only on cryptstring, PIVA and crypt.
                    If Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True).GetValue(i) = ConvertForMatch(crypt.decryptString(cryptstring)) Then
                        Return True
                    End If
                Next
                Return False
            Else
                Return False
            End If
        Else
            ' Each line of add-on.ns is compared whole, so a trailing space or extra text on a
            ' line prevents a match.
            If IO.File.Exists(Application.StartupPath & "\add-on.ns") Then
                Dim sr As New IO.StreamReader(Application.StartupPath & "\add-on.ns")
                While sr.EndOfStream = False
                    If sr.ReadLine = ConvertForMatch(crypt.decryptString(cryptstring)) Then
                        ' Closing before returning releases the file so the next VerificaSeAttivo
                        ' call, made once per module, can open it again.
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
    ''' Reports only whether the key can be opened; it does not look at any value inside it. The key
    ''' is opened writable, matching the opens in VerificaSeAttivo.
    ''' </summary>
    Public Function ChiaveExist() As Boolean
        Dim check As Object = Registry.CurrentUser.OpenSubKey("Software\IxneTo_Premium\", True)
        If check Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Reads every row of Impostazioni and keeps the last PIVA read, so with several rows the final
    ''' row wins and with none the result is "". A read error, including a DBNull that cannot be
    ''' assigned to strPOS, is shown in a message box; the function then returns whatever was read
    ''' before the error. The outer handler catches failures in building the command and connection
    ''' and passes them to CatchError.
    ''' </summary>
    Public Function ReturnPiva() As String
        Dim strPOS As String
        strPOS = ""
        Try
            Dim cmdREAD As New SqlCeCommand("SELECT PIVA FROM Impostazioni", New SqlCeConnection("Data Source=""" & Application.StartupPath & "\IxneTo.sdf"";Password=YOUR_DB_PASSWORD"))
            Try
                cmdREAD.Connection.Open()
                Dim rd As SqlCeDataReader = cmdREAD.ExecuteReader()
                While rd.Read()
                    strPOS = rd(0)
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                ' Closes only an opened connection, so a failure in Open does not raise a second
                ' error here.
                If cmdREAD.Connection.State = ConnectionState.Open Then
                    cmdREAD.Connection.Close()
                End If
            End Try

        Catch ex As Exception
            Call CatchError(ex)
        End Try
        Return strPOS
    End Function

End Class

Module publicVar
    ''' <summary>
    ''' Every Premium's VerificaSeAttivo reads IxneTo_USB from this one instance. Creating it runs
    ''' ReturnPiva, so the database is queried the first time this module is touched.
    ''' </summary>
    Public LockPremium As New Premium

End Module

''' <summary>
''' Describes one installed program for update checks: numeric ID used by the web service, name,
''' version text and target market.
''' </summary>
Public Class Software
    Public Property ID() As Integer
    Public Property NomeSoft() As String
    Public Property Version() As String
    Public Property Destination() As DestinatarioSoftware
    Public Sub New()

    End Sub
    Public Sub New(ID As Integer, nome As String, ver As String, dest As DestinatarioSoftware)
        Me.ID = ID
        Me.NomeSoft = nome
        Me.Version = ver
        Me.Destination = dest
    End Sub
    Enum DestinatarioSoftware
        CentriEsteticiSpa
        Parrucchieri
    End Enum
    Public Function CheckUpdate() As Boolean
        Dim esi As Boolean = False
        Dim ws As New CalvoDor.Service
        ws.Credentials = New Net.NetworkCredential("YOUR_USERNAME", "YOUR_PASSWORD")
        If Version <> ws.LeggiUltimaVersioneSoftware(ID) Then
            esi = True
        End If
        Return esi
    End Function
End Class

Module Update
    Public SW As New Software(8, "IxneTo", My.Application.Info.Version.ToString, Software.DestinatarioSoftware.CentriEsteticiSpa)
End Module
