' Stands in for the vendor's server database: a SQLite file (CalvoDor.db3) in the data folder,
' its tables created when the host starts, with what the vendor's server holds for the released
' program. The vendor's other rows (SMS accounts, cloud backup subscriptions, enabled apps, news,
' gallery) are put in with any SQLite client.
Imports Mono.Data.Sqlite

Public Module Archivio

    ''' <summary>The data folder: CALVODOR_DATI, set by the host from its command line.</summary>
    Public ReadOnly Property CartellaDati As String
        Get
            Return Environment.GetEnvironmentVariable("CALVODOR_DATI")
        End Get
    End Property

    Private Const Schema As String =
        "CREATE TABLE IF NOT EXISTS Prenotazioni(id INTEGER PRIMARY KEY AUTOINCREMENT, telefono TEXT, trattamento INT, trattamentoText TEXT, fascia_oraria TEXT, piva TEXT, gestito BIT NOT NULL DEFAULT 0, data DATETIME);" &
        "CREATE TABLE IF NOT EXISTS WebPlan_Trattamenti(nome TEXT, prezzo TEXT, piva TEXT, durata TEXT, idLocal TEXT, idCat TEXT);" &
        "CREATE TABLE IF NOT EXISTS WebPlan_FasciaOraria(fascia TEXT, piva TEXT);" &
        "CREATE TABLE IF NOT EXISTS WebPlan_CategorieTrattamento(nome TEXT, idLocal TEXT, piva TEXT);" &
        "CREATE TABLE IF NOT EXISTS IxneToListino(nome TEXT, prezzo TEXT, piva TEXT, promo TEXT);" &
        "CREATE TABLE IF NOT EXISTS Valutazioni(id INTEGER PRIMARY KEY AUTOINCREMENT, idcliente INT, idtratt INT, val INT, piva TEXT, blog TEXT, idOp INT);" &
        "CREATE TABLE IF NOT EXISTS SocialPrimoLivello(id INTEGER PRIMARY KEY AUTOINCREMENT, oggetto TEXT, messaggio TEXT, soggettoPostante TEXT, idCategoria TEXT, idLingua TEXT, idSoftware TEXT);" &
        "CREATE TABLE IF NOT EXISTS SocialGallery(id INTEGER PRIMARY KEY AUTOINCREMENT, titolo TEXT, link TEXT);" &
        "CREATE TABLE IF NOT EXISTS SocialSecondoLivello(id INTEGER PRIMARY KEY AUTOINCREMENT, idPrimoLivello INT, messaggio TEXT, soggettoPostante TEXT);" &
        "CREATE TABLE IF NOT EXISTS Log(id INTEGER PRIMARY KEY AUTOINCREMENT, data DATETIME, messaggio TEXT);" &
        "CREATE TABLE IF NOT EXISTS Anagrafiche(nome TEXT, email TEXT, moduli TEXT, data DATETIME);" &
        "CREATE TABLE IF NOT EXISTS RegistrazioniRapp(ID INTEGER PRIMARY KEY AUTOINCREMENT, codrapp TEXT, ragsoc TEXT, piva TEXT, indirizzo TEXT, citta TEXT, tel TEXT, email TEXT);" &
        "CREATE TABLE IF NOT EXISTS AccountSkebby(piva TEXT, username TEXT, password TEXT, classic_sms INT NOT NULL DEFAULT 0, basic_sms INT NOT NULL DEFAULT 0);" &
        "CREATE TABLE IF NOT EXISTS SmsInviati(id INTEGER PRIMARY KEY AUTOINCREMENT, canale TEXT, username TEXT, destinatario TEXT, testo TEXT, mittente TEXT, data DATETIME);" &
        "CREATE TABLE IF NOT EXISTS ServizioBak(piva TEXT, dataAtt DATETIME);" &
        "CREATE TABLE IF NOT EXISTS AppAbilitate(piva TEXT);" &
        "CREATE TABLE IF NOT EXISTS Notifiche(ID INTEGER PRIMARY KEY AUTOINCREMENT, Data DATETIME, Notifica TEXT, Url TEXT, lingua TEXT, idSoftware TEXT);" &
        "CREATE TABLE IF NOT EXISTS Software(id TEXT, versione TEXT, link TEXT);"

    ''' <summary>
    ''' Creates the tables missing from the store; the host runs it at start. What the vendor's server
    ''' offers for the released program is put in where missing: the empty database of a new
    ''' installation (update/IxneTo/IxneTo.zip, a database file made from the program's schema), the
    ''' setup beside it with its variant for the portable program (_USB, which that one asks for) and
    ''' the software rows of the program's editions, with the build's version and the setup's address
    ''' on this host's port.
    ''' </summary>
    Public Sub Prepara(porta As String)
        Esegui(Schema)
        Dim sito = IO.Path.GetDirectoryName(IO.Path.GetDirectoryName(GetType(Archivio).Assembly.Location))
        Dim modello = IO.Path.Combine(CartellaDati, "update", "IxneTo", "IxneTo.zip")
        If Not IO.File.Exists(modello) Then
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(modello))
            Using c As New SqliteConnection("Data Source=" & modello), cmd As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(sito, "..", "..", "004_IxneTo", "src", "IxneTo.sql")), c)
                c.Open()
                cmd.ExecuteNonQuery()
            End Using
        End If
        For Each nome In {"IxneTo - setup.exe", "IxneTo - setup_USB.exe"}
            Dim setup = IO.Path.Combine(CartellaDati, "update", "IxneTo", nome)
            If Not IO.File.Exists(setup) Then IO.File.Copy(IO.Path.Combine(sito, "..", "IxneToSetup", "bin", "IxneToSetup.exe"), setup)
        Next
        For Each id In {"8", "10", "12"}
            Esegui("INSERT INTO Software(id, versione, link) SELECT @p0, @p1, @p2 WHERE NOT EXISTS (SELECT 1 FROM Software WHERE id = @p0)",
                   id, GetType(Archivio).Assembly.GetName().Version.ToString(), "http://127.0.0.1:" & porta & "/update/IxneTo/IxneTo%20-%20setup.exe")
        Next
    End Sub

    Private Function Apri() As SqliteConnection
        Dim c As New SqliteConnection("Data Source=" & IO.Path.Combine(CartellaDati, "CalvoDor.db3"))
        c.Open()
        Return c
    End Function

    Private Function Comando(c As SqliteConnection, sql As String, valori As Object()) As SqliteCommand
        Dim cmd As New SqliteCommand(sql, c)
        For i = 0 To valori.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valori(i))
        Next
        Return cmd
    End Function

    ''' <summary>Runs sql with the values bound to @p0, @p1, ...; returns the rows touched.</summary>
    Public Function Esegui(sql As String, ParamArray valori As Object()) As Integer
        Using c = Apri(), cmd = Comando(c, sql, valori)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>The rows of a query as a DataSet of one table.</summary>
    Public Function Leggi(sql As String, ParamArray valori As Object()) As DataSet
        Dim ds As New DataSet()
        Using c = Apri(), cmd = Comando(c, sql, valori), da As New SqliteDataAdapter(cmd)
            da.Fill(ds)
        End Using
        Return ds
    End Function

    Public Function Valore(sql As String, ParamArray valori As Object()) As Object
        Using c = Apri(), cmd = Comando(c, sql, valori)
            Return cmd.ExecuteScalar()
        End Using
    End Function

End Module
