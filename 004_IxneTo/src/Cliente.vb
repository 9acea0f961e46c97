Option Compare Text
Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports IxneTo.ModuloAccesso

''' <summary>
''' Holds one client record of the Cliente table. The properties mirror its columns, CaricaDati
''' fills them from a row, controllocampi and gdprDataCheck validate them, and addnewcliente or
''' modcliente write them back. Most other methods run standalone queries filtered by
''' UtenteLoggato.CodiceCentro. Every writing method except scriviFileGDPR and deleteGDPRFile sets
''' dtPublic._dtClientiPublic to Nothing, so NumClienteExist and Exist rebuild that cached table on
''' their next call. Because of Option Compare Text, the =, &lt;&gt; and Like comparisons on strings
''' in this class ignore letter case, including button names and the "True" flag strings.
''' </summary>
Public Class Cliente
    Public Property ID As Integer
    Public Property Nome As String
    Public Property Cognome As String
    ''' <summary>
    ''' The constructor sets 1900-01-01 as the "not entered" marker. gdprDataCheck treats that exact
    ''' date as missing, and the birthday queries require a birth year above 1900, so these clients
    ''' never show up there.
    ''' </summary>
    Public Property DataNascita As Date
    Public Property LuogoNascita As String
    Public Property Sesso As String
    Public Property RagioneSociale As String
    ''' <summary>
    ''' controllocampi checks its length only when the Italian language is selected and
    ''' clienteStraniero is False. clienteexist uses it as the duplicate key within the current
    ''' centre.
    ''' </summary>
    Public Property CF As String
    Public Property PIVA As String
    Public Property Telefono As String
    Public Property Telefono2 As String
    Public Property Indirizzo As String
    Public Property Civico As String
    Public Property Città As String
    Public Property Provincia As String
    Public Property CAP As String
    Public Property Allergie As String
    Public Property Note As String
    Public Property Email As String
    Public Property Professione As String
    ''' <summary>
    ''' The default constructor creates an instance so that CaricaDati can assign Centro.ID.
    ''' RestituisciTutteEmail filters by this Centro.ID, while most other queries use
    ''' UtenteLoggato.CodiceCentro instead.
    ''' </summary>
    Public Property Centro As Centro
    ''' <summary>
    ''' Decimal, so fractional points are kept. ReturnDTPunti floors them only for display,
    ''' EditPuntiCliente and AssegnaPremio overwrite the column directly, and addnewcliente always
    ''' inserts 0 whatever this holds.
    ''' </summary>
    Public Property Punti As Decimal = 0
    ''' <summary>
    ''' Defaults to 3. CaricaDati also falls back to 3 when the column is DBNull, and addnewcliente
    ''' always writes the literal 3; only modcliente writes the value held here.
    ''' </summary>
    Public Property InvioDefault As Integer = 3
    Public Property DataInserimento As Date
    Public Property tipoCapello As String = ""
    Public Property altrotipoCapello As String = ""
    Public Property spessoreCapello As String = ""
    Public Property altrospessoreCapello As String = ""
    Public Property scontoFisso As Integer = 0
    Public Property idCampagna As Integer = 0
    Public Property scontoType As Integer = 0
    ''' <summary>
    ''' Stored as a byte array made by converter. When this is Nothing an empty array is saved, and
    ''' CaricaDati decodes only non-empty arrays, so a client without a photo loads back as Nothing.
    ''' </summary>
    Public Property pic As Image = Nothing
    ''' <summary>
    ''' Defaults to 1. modcliente does not write this column; setSemaforo is the only method here
    ''' that changes it.
    ''' </summary>
    Public Property semaforo As Integer = 1
    ''' <summary>
    ''' Declared without a type, so it is an Object holding whatever CaricaDati read from
    ''' ultimoAzzPunti. AssegnaPremio and AzzeraPuntiTuttiClienti set that column to today's date.
    ''' </summary>
    Public Property lastAzzeramentoPunti = Nothing
    Public Property barcode As String = ""
    Public Property altezza As Decimal = 0
    Public Property comeConosciuto As String = ""
    Public Property fumatrice As Boolean = False
    Public Property operazioniRecenti As String = ""
    Public Property farmaci As String = ""
    Public Property disturbiGenerali As String = ""
    Public Property sport As Boolean = False
    Public Property diuresi As String = ""
    Public Property diuresi_acquaGG As String = ""
    Public Property gravidanza As Boolean = False
    Public Property mesiGravidanza As Integer = 0
    Public Property menopausa As Boolean = False
    Public Property cicloIrregolare As Boolean = False
    Public Property anticoncezionali As Boolean = False
    Public Property fototipo As String = ""
    Public Property pelle_grassa As Boolean = False
    Public Property pelle_secca As Boolean = False
    Public Property pelle_lipidica As Boolean = False
    Public Property pelle_impura As Boolean = False
    Public Property pelle_sensibile As Boolean = False
    Public Property pelle_acneica As Boolean = False
    Public Property pelle_mista As Boolean = False
    Public Property pelle_couperose As Boolean = False
    Public Property pelle_rugosa As Boolean = False
    Public Property pelle_discromia As Boolean = False
    Public Property pelle_asfittica As Boolean = False
    Public Property inestetismiViso As String = ""
    Public Property inestetismiCorpo As String = ""
    Public Property tipoAlimentazioneRegolare As Boolean = True
    Public Property noteAlimentazione As String = ""
    Public Property seguePianoAlimentare As Boolean = False
    Public Property daQuandoPianoAlimentare As String = ""
    Public Property assunzioneDrenanti As String = ""
    Public Property assunzioneIntegratori As String = ""
    Public Property patologie As String = ""
    Public Property lampade As Boolean = False
    Public Property celluliteBit As Boolean = False
    Public Property celluliteStr As String = ""
    Public Property intestino As String = ""
    Public Property cremaCorpoBit As Boolean = False
    Public Property cremaCorpoStr As String = ""
    Public Property cremaVisoBit As Boolean = False
    Public Property cremaVisoStr As String = ""
    Public Property esteticaAvanzata As Boolean = False
    Public Property adipe As Boolean = False
    Public Property relax_cutaneo As Boolean = False
    Public Property teleangectasia As Boolean = False
    ''' <summary>
    ''' Color.Transparent stands for "no colour": the save methods then store an empty string, and
    ''' CaricaDati skips an empty stored value, so the property stays Transparent.
    ''' </summary>
    Public Property color As Color = Color.Transparent
    ''' <summary>
    ''' CaricaDati never fills this. The GDPR document bytes are written by scriviFileGDPR and read
    ''' straight from the table by openFileGDPR and returnGDPRByte.
    ''' </summary>
    Public Property gdpr_file As Byte()
    ''' <summary>
    ''' Filled by CaricaDati from the gdpr_filename column; scriviFileGDPR and deleteGDPRFile change
    ''' that column in the database, not this property.
    ''' </summary>
    Public Property gdrp_filename As String
    Public Property idColore As Integer = 0
    Public Property idSfumatura As Integer = 0
    Public Property idColoreOld As Integer = 0
    Public Property idSfumaturaOld As Integer = 0
    Public Property storicoColori As String = ""
    Public Property artrosiBit As Boolean = False
    Public Property placcheBit As Boolean = False
    Public Property placcheText As String = String.Empty
    Public Property malattieBit As Boolean = False
    Public Property malattieText As String = String.Empty
    Public Property vaccinatoCovid As Boolean = False
    Public Property provinciaNascita As String = String.Empty
    ''' <summary>
    ''' Loaded from the gdpr_jpg column. No method in this class writes that column.
    ''' </summary>
    Public Property gdprFirmatoFileName As String = String.Empty
    ''' <summary>
    ''' Maps to the straniero column. When True, controllocampi skips the 16-character CF rule.
    ''' </summary>
    Public Property clienteStraniero As Boolean = False
    Dim converter As New ImageConverter()
    ''' <summary>
    ''' Gives every string field a non-Nothing empty value so the validation and save methods can
    ''' compare and bind them without null checks. It also creates Centro so CaricaDati can assign
    ''' its ID.
    ''' </summary>
    Sub New()
        ID = 0
        Nome = ""
        Cognome = ""
        ' The sentinel date, compared exactly in gdprDataCheck and excluded by the year > 1900
        ' filters in the birthday queries.
        DataNascita = New DateTime(1900, 1, 1, 0, 0, 0, 0)
        LuogoNascita = ""
        ' New clients default to "M" until the form or CaricaDati sets Sesso.
        Sesso = "M"
        RagioneSociale = ""
        CF = ""
        PIVA = ""
        CAP = ""
        Telefono = ""
        Telefono2 = ""
        Email = ""
        Indirizzo = ""
        Città = ""
        Provincia = ""
        Professione = ""
        Allergie = ""
        Note = ""
        Civico = ""
        ' Must exist before CaricaDati runs, because it assigns Centro.ID without creating the
        ' object.
        Me.Centro = New Centro
    End Sub
    
    'Versione con tutti i parametri passabili
    Sub New(ByVal nome As String, ByVal cognome As String, ByVal datanascita As Date, ByVal luogonascita As String, ByVal sesso As String, ByVal ragionesociale As String, ByVal cf As String, ByVal piva As String, ByVal telefono As String, ByVal telefono2 As String, ByVal email As String, ByVal indirizzo As String, ByVal città As String, ByVal provincia As String, ByVal cap As String, ByVal professione As String, ByVal allergie As String, ByVal note As String, ByVal centro As Centro, Optional ByVal ID As Integer = 0)
        ' Only the listed fields are set; everything else keeps its declared initializer. Civico
        ' has none and stays Nothing, which VB string comparisons such as those in gdprDataCheck
        ' treat like an empty string. If centro is passed as Nothing, a later CaricaDati fails at
        ' Centro.ID and the Catch stops loading there.
        Me.ID = ID
        Me.Nome = nome
        Me.Cognome = cognome
        Me.DataNascita = datanascita
        Me.LuogoNascita = luogonascita
        Me.Sesso = sesso
        Me.RagioneSociale = ragionesociale
        Me.CF = cf
        Me.PIVA = piva
        Me.Telefono = telefono
        Me.Telefono2 = telefono2
        Me.Email = email
        Me.Città = città
        Me.Indirizzo = indirizzo
        Me.Provincia = provincia
        Me.CAP = cap
        Me.Professione = professione
        Me.Allergie = allergie
        Me.Note = note
        Me.Centro = centro

    End Sub

    'Override di ToString --> ritorna Nome + Cognome del cliente 
    Overrides Function ToString() As String
        ' Same text as returnNomeECognome. With both names empty the result is a single space.
        Return Nome & " " & Cognome
    End Function
    ''' <summary>
    ''' Returns completed years of age as of today, counting from DataNascita. For the 1900-01-01
    ''' sentinel this gives the years since 1900 rather than a real age.
    ''' </summary>
    Public Function GetEtà() As Integer
        ' DateDiff in years only subtracts the year numbers, so it can be one too high before this
        ' year's birthday.
        Dim età As Integer = CInt(DateDiff(DateInterval.Year, DataNascita, Today.Date))
        ' Correction step. Example: birth on 15 June, today 10 March, years 24 apart: DateDiff
        ' gives 24, the birth date plus 24 years is 15 June of this year, which is after today, so
        ' 23 is returned. From 15 June on, the test fails and 24 stays.
        If DataNascita.Date.AddYears(età) > Today.Date Then età -= 1
        Return età
    End Function
    ''' <summary>
    ''' Checks the fields the GDPR form needs in a fixed order (names, birth date, birth place and
    ''' province, residence city, province, address, civico, CAP, Telefono, CF). It stops at the
    ''' first missing one, shows an exclamation box naming it and returns False. Telefono2 is not
    ''' accepted in place of Telefono, and the birth date counts as missing only when it equals the
    ''' 1900-01-01 sentinel.
    ''' </summary>
    Public Function gdprDataCheck() As Boolean
        If Nome = String.Empty Or Cognome = String.Empty Then
            Interaction.MsgBox("Inserire nome e cognome per procedere alla generazione del modulo GDPR!", MsgBoxStyle.Exclamation)
            Return False
        ElseIf DataNascita.Date = New Date(1900, 1, 1) Then
            Interaction.MsgBox("Inserire data di nascita per procedere alla generazione del modulo GDPR!", MsgBoxStyle.Exclamation)
            Return False
        ElseIf LuogoNascita = String.Empty Then
            Interaction.MsgBox("Inserire luogo di nascita per procedere alla generazione del modulo GDPR!", MsgBoxStyle.Exclamation)
            Return False
        ElseIf provinciaNascita = String.Empty Then
            Interaction.MsgBox("Inserire provincia del luogo di nascita per procedere alla generazione del modulo GDPR!", MsgBoxStyle.Exclamation)
            Return False
        ElseIf Città = String.Empty Then
            Interaction.MsgBox("Inserire città di residenza per procedere alla generazione del modulo GDPR!", MsgBoxStyle.Exclamation)
            Return False
        ElseIf Provincia = String.Empty Then
            Interaction.MsgBox("Inserire provincia di residenza per procedere alla generazione del modulo GDPR!", MsgBoxStyle.Exclamation)
            Return False
        ElseIf Indirizzo = String.Empty Then
            Interaction.MsgBox("Inserire indirizzo di residenza per procedere alla generazione del modulo GDPR!", MsgBoxStyle.Exclamation)
            Return False
        ElseIf Civico = String.Empty Then
            Interaction.MsgBox("Inserire civico di residenza per procedere alla generazione del modulo GDPR!", MsgBoxStyle.Exclamation)
            Return False
        ElseIf CAP = String.Empty Then
            Interaction.MsgBox("Inserire CAP di residenza per procedere alla generazione del modulo GDPR!", MsgBoxStyle.Exclamation)
            Return False
        ElseIf Telefono = String.Empty Then
            Interaction.MsgBox("Inserire numero di cellulare per procedere alla generazione del modulo GDPR!", MsgBoxStyle.Exclamation)
            Return False
        ElseIf CF = String.Empty Then
            Interaction.MsgBox("Inserire codice fiscale per procedere alla generazione del modulo GDPR!", MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Loads one client by primary key. The query reads every column, including pic, and hands the
    ''' first row to the DataRow overload.
    ''' </summary>
    Public Sub CaricaDati(ByVal id As Integer) 'Carica dati da tabella cliente in classe in base all'ID del cliente
        Dim Convalidate As New dbInterface.dbInterface
        Dim qry As String = "SELECT Cliente.* FROM Cliente WHERE ID = @Param1"
        Dim cmdSel As New SqlCeCommand(qry, New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@Param1", id)
        Try
            Dim ClientiDt As DataTable = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)
            ' When no row matches, nothing is assigned and the instance keeps its current values,
            ' so callers cannot tell "not found" from success by the return.
            If ClientiDt.Rows.Count > 0 Then
                CaricaDati(ClientiDt.Rows(0))
            End If
        Catch ex As Exception
            ' A query or load failure goes to Stack.CatchError and is not rethrown, so the caller
            ' continues with whatever was already loaded.
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Copies one Cliente row into the properties. The whole body is a single Try: the first
    ''' conversion that throws jumps to the Catch, and every property after it keeps its previous
    ''' value. The order of the assignments therefore decides what survives a bad row.
    ''' </summary>
    Public Sub CaricaDati(ByVal r As DataRow)
        'Recupera dati dalla riga del datatable editata dall'utente 
        Try 'Su try per ricezione parametri da elementi not null Carica campi fissi

            ' ID, Nome and Cognome are read without a DBNull test, so these columns must always be
            ' filled.
            ID = CInt(r("ID"))
            Nome = CStr(r("Nome"))
            Cognome = CStr(r("Cognome"))

            'Carica campi "nullable"     
            If Not IsDBNull(r("DataNascita")) Then DataNascita = CDate(r("DataNascita"))
            ' From LuogoNascita through Note, CStr is used without a DBNull test. A NULL in any of
            ' these columns throws, leaving DataInserimento, the intake fields, Civico and pic
            ' unloaded.
            LuogoNascita = CStr(r("LuogoNascita"))
            Sesso = CStr(r("Sesso"))
            RagioneSociale = CStr(r("RagioneSociale"))
            CF = CStr(r("CF"))
            PIVA = CStr(r("PIVA"))
            Telefono = CStr(r("Telefono"))
            Telefono2 = CStr(r("Telefono2"))
            Indirizzo = CStr(r("Indirizzo"))
            Città = CStr(r("Città"))
            Provincia = CStr(r("Provincia"))
            CAP = CStr(r("CAP"))
            Email = CStr(r("Email"))
            Professione = CStr(r("Professione"))
            Allergie = CStr(r("Allergie"))
            Note = CStr(r("Note"))
            ' Assumes Centro is already an object (the default constructor guarantees it). Only
            ' its ID is set; the rest of Centro is not loaded here.
            Centro.ID = CInt(r("Centro"))
            ' Read without a DBNull test, unlike the optional columns below.
            clienteStraniero = CBool(r("straniero"))
            ' Implicit conversion from the column value to the Decimal property.
            If Not IsDBNull(r("Punti")) Then Punti = r("Punti")
            ' The Else resets to 3 so a reused instance does not keep the previous client's
            ' choice.
            If Not IsDBNull(r("InvioDefault")) Then InvioDefault = CInt(r("InvioDefault")) Else InvioDefault = 3

            ' A missing insertion date falls back to today instead of keeping an old value.
            If Not IsDBNull(r("DataInserimento")) Then DataInserimento = CDate(r("DataInserimento")) Else DataInserimento = Today.Date
            If Not IsDBNull(r("tipocapello")) Then tipoCapello = CStr(r("tipocapello"))
            If Not IsDBNull(r("spesscapello")) Then spessoreCapello = CStr(r("spesscapello"))
            If Not IsDBNull(r("altrotipcap")) Then altrotipoCapello = CStr(r("altrotipcap"))
            If Not IsDBNull(r("altrospesscap")) Then altrospessoreCapello = CStr(r("altrospesscap"))
            If Not IsDBNull(r("sconto")) Then scontoFisso = CInt(r("sconto"))
            If Not IsDBNull(r("idCampagna")) Then idCampagna = CInt(r("idCampagna"))
            If Not IsDBNull(r("scontoType")) Then scontoType = CInt(r("scontoType"))
            If Not IsDBNull(r("semaforo")) Then semaforo = CInt(r("semaforo"))
            ' Kept as the raw column object; no date conversion is applied.
            If Not IsDBNull(r("ultimoAzzPunti")) Then lastAzzeramentoPunti = r("ultimoAzzPunti")
            If Not IsDBNull(r("barcode")) Then barcode = CStr(r("barcode"))
            If Not IsDBNull(r("altezza")) Then altezza = CDec(r("altezza"))
            If Not IsDBNull(r("comeConosciuto")) Then comeConosciuto = CStr(r("comeConosciuto"))
            If Not IsDBNull(r("fumatrice")) Then fumatrice = CBool(r("fumatrice"))
            If Not IsDBNull(r("operazioniRecenti")) Then operazioniRecenti = CStr(r("operazioniRecenti"))
            If Not IsDBNull(r("farmaci")) Then farmaci = CStr(r("farmaci"))
            If Not IsDBNull(r("disturbiGenerali")) Then disturbiGenerali = CStr(r("disturbiGenerali"))
            If Not IsDBNull(r("sport")) Then sport = CBool(r("sport"))
            If Not IsDBNull(r("diuresi")) Then diuresi = CStr(r("diuresi"))
            If Not IsDBNull(r("gravidanza")) Then gravidanza = CBool(r("gravidanza"))
            If Not IsDBNull(r("mesiGravidanza")) Then mesiGravidanza = CInt(r("mesiGravidanza"))
            If Not IsDBNull(r("menopausa")) Then menopausa = CBool(r("menopausa"))
            If Not IsDBNull(r("cicloIrr")) Then cicloIrregolare = CBool(r("cicloIrr"))
            If Not IsDBNull(r("anticoncezionali")) Then anticoncezionali = CBool(r("anticoncezionali"))
            If Not IsDBNull(r("fototipo")) Then fototipo = CStr(r("fototipo"))
            If Not IsDBNull(r("pelle_grassa")) Then pelle_grassa = CBool(r("pelle_grassa"))
            If Not IsDBNull(r("pelle_secca")) Then pelle_secca = CBool(r("pelle_secca"))
            If Not IsDBNull(r("pelle_lipidica")) Then pelle_lipidica = CBool(r("pelle_lipidica"))
            If Not IsDBNull(r("pelle_impura")) Then pelle_impura = CBool(r("pelle_impura"))
            If Not IsDBNull(r("pelle_sensibile")) Then pelle_sensibile = CBool(r("pelle_sensibile"))
            If Not IsDBNull(r("pelle_acneica")) Then pelle_acneica = CBool(r("pelle_acneica"))
            If Not IsDBNull(r("pelle_mista")) Then pelle_mista = CBool(r("pelle_mista"))
            If Not IsDBNull(r("pelle_couperose")) Then pelle_couperose = CBool(r("pelle_couperose"))
            If Not IsDBNull(r("pelle_rugosa")) Then pelle_rugosa = CBool(r("pelle_rugosa"))
            If Not IsDBNull(r("pelle_discromia")) Then pelle_discromia = CBool(r("pelle_discromia"))
            If Not IsDBNull(r("pelle_asfittica")) Then pelle_asfittica = CBool(r("pelle_asfittica"))
            If Not IsDBNull(r("inesViso")) Then inestetismiViso = CStr(r("inesViso"))
            If Not IsDBNull(r("inesCorpo")) Then inestetismiCorpo = CStr(r("inesCorpo"))
            If Not IsDBNull(r("tipoAlim")) Then tipoAlimentazioneRegolare = CBool(r("tipoAlim"))
            If Not IsDBNull(r("pianoAlim")) Then seguePianoAlimentare = CBool(r("pianoAlim"))
            If Not IsDBNull(r("noteAlim")) Then noteAlimentazione = CStr(r("noteAlim"))
            If Not IsDBNull(r("pianoAlim_daQuando")) Then daQuandoPianoAlimentare = CStr(r("pianoAlim_daQuando"))
            If Not IsDBNull(r("assDrenStr")) Then assunzioneDrenanti = CStr(r("assDrenStr"))
            If Not IsDBNull(r("assIntStr")) Then assunzioneIntegratori = CStr(r("assIntStr"))
            If Not IsDBNull(r("patologie")) Then patologie = CStr(r("patologie"))
            If Not IsDBNull(r("lampade")) Then lampade = CBool(r("lampade"))
            If Not IsDBNull(r("diuresi_lacqua")) Then diuresi_acquaGG = CStr(r("diuresi_lacqua"))
            If Not IsDBNull(r("celluliteBit")) Then celluliteBit = CBool(r("celluliteBit"))
            If Not IsDBNull(r("celluliteStr")) Then celluliteStr = CStr(r("celluliteStr"))
            If Not IsDBNull(r("intestino")) Then intestino = CStr(r("intestino"))
            If Not IsDBNull(r("cremaCorpoBit")) Then cremaCorpoBit = CBool(r("cremaCorpoBit"))
            If Not IsDBNull(r("cremaCorpoStr")) Then cremaCorpoStr = CStr(r("cremaCorpoStr"))
            If Not IsDBNull(r("cremaVisoBit")) Then cremaVisoBit = CBool(r("cremaVisoBit"))
            If Not IsDBNull(r("cremaVisoStr")) Then cremaVisoStr = CStr(r("cremaVisoStr"))
            If Not IsDBNull(r("esteticaAvanzata")) Then esteticaAvanzata = CBool(r("esteticaAvanzata"))
            If Not IsDBNull(r("adipe")) Then adipe = CBool(r("adipe"))
            If Not IsDBNull(r("relax_cutaneo")) Then relax_cutaneo = CBool(r("relax_cutaneo"))
            If Not IsDBNull(r("teleangectasia")) Then teleangectasia = CBool(r("teleangectasia"))
            ' Skips an empty string (what the save methods write for Transparent). Otherwise
            ' ColorConverter turns the stored value back into a Color; the save methods store
            ' Color.ToArgb, which packs alpha, red, green and blue into one integer.
            If Not IsDBNull(r("color")) Then If r("color") <> "" Then color = CType(New ColorConverter().ConvertFrom(r("color")), Color)
            If Not IsDBNull(r("gdpr_filename")) Then gdrp_filename = CStr(r("gdpr_filename"))
            If Not IsDBNull(r("idColore")) Then idColore = CInt(r("idColore"))
            If Not IsDBNull(r("idSfumatura")) Then idSfumatura = CInt(r("idSfumatura"))
            If Not IsDBNull(r("idColoreOld")) Then idColoreOld = CInt(r("idColoreOld"))
            If Not IsDBNull(r("idSfumaturaOld")) Then idSfumaturaOld = CInt(r("idSfumaturaOld"))
            If Not IsDBNull(r("storicoColori")) Then storicoColori = CStr(r("storicoColori"))
            If Not IsDBNull(r("artrosi")) Then artrosiBit = CBool(r("artrosi"))
            If Not IsDBNull(r("placche")) Then placcheBit = CBool(r("placche"))
            If Not IsDBNull(r("malattie")) Then malattieBit = CBool(r("malattie"))
            If Not IsDBNull(r("vaccinatocovid")) Then vaccinatoCovid = CBool(r("vaccinatocovid"))
            If Not IsDBNull(r("placcheText")) Then placcheText = CStr(r("placcheText"))
            If Not IsDBNull(r("malattieText")) Then malattieText = CStr(r("malattieText"))
            ' Civico and provinciaNascita are read late in the sequence, so any earlier conversion
            ' failure leaves them unset; gdprDataCheck would then report them missing.
            If Not IsDBNull(r("civico")) Then Civico = CStr(r("civico"))
            If Not IsDBNull(r("provinciaNascita")) Then provinciaNascita = CStr(r("provinciaNascita"))
            If Not IsDBNull(r("gdpr_jpg")) Then gdprFirmatoFileName = CStr(r("gdpr_jpg"))
            ' RestituisciDTconEliminati selects an explicit column list without pic, so rows from
            ' that table skip this block and pic keeps its current value. Rows from Cliente.*
            ' queries include the column.
            If r.Table.Columns.Contains("pic") Then
                If Not IsDBNull(r("pic")) Then
                    Dim picArray As Byte() = CType(r("pic"), Byte())
                    ' addnewcliente and modcliente store an empty array when there is no photo,
                    ' and this length test keeps that from being decoded as an image.
                    If picArray.Length > 0 Then
                        pic = byteArrayToImage(picArray)
                    End If
                End If
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the first client whose Nome and Cognome both match. There is no Centro or DEL filter,
    ''' so it can pick a deleted client or one from another centre when names repeat; with no match
    ''' the instance is left as it was.
    ''' </summary>
    Public Sub CaricaDati(ByVal nome As String, ByVal cognome As String) 'Carica dati da tabella cliente in classe in base a nome e cognome del cliente
        Dim Convalidate As New dbInterface.dbInterface
        Dim qry As String = "SELECT Cliente.* FROM Cliente WHERE Nome = @Param1 AND Cognome=@Param2"
        Dim cmdSel As New SqlCeCommand(qry, New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@Param1", nome)
        cmdSel.Parameters.AddWithValue("@Param2", cognome)
        Try
            Dim ClientiDt As DataTable = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)
            If ClientiDt.Rows.Count > 0 Then
                CaricaDati(ClientiDt.Rows(0))
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    ''' <summary>
    ''' Validates the fields before a save and returns False at the first rule broken, showing that
    ''' rule's resource message unless Msg is False. The rules run in order: names, then (Italian
    ''' language only) CF, PIVA and CAP, then at least one phone, then the e-mail shape.
    ''' </summary>
    Public Function controllocampi(Optional ByVal Msg As Boolean = True) As Boolean

        Dim Controllo0 As String = My.Resources.clClass_01
        Dim Controllo1 As String = My.Resources.clClass_02
        Dim Controllo2 As String = My.Resources.clClass_03
        Dim Controllo3 As String = My.Resources.clClass_04
        Dim Controllo4 As String = My.Resources.clClass_05
        Dim Controllo5 As String = My.Resources.clClass_06

        ' Both names are required. Under Option Compare Text this tests for exactly empty strings,
        ' so a name made only of spaces passes.
        If Nome = "" Or Cognome = "" Then
            If Msg Then MsgBox(Controllo0, 48)
            Return False
        End If
        ' CF, PIVA and CAP formats are enforced only when the selected language is Italian; in
        ' other languages any length is accepted.
        If LinguaSelezionata = LanguageEnum.it Then
            If clienteStraniero = False Then
                ' The emptiness test trims, but the length test uses the untrimmed value. Example:
                ' 16 characters plus a trailing space give length 17 and are rejected.
                If Trim(CF) <> "" Then
                    If Not CF.Length = 16 Then
                        If Msg Then MsgBox(Controllo1, 48)
                        Return False
                    End If
                End If
            End If
            ' A VAT number, when given, must be exactly 11 characters and numeric. "12345678901"
            ' passes; "1234567890" (10 characters) or "1234567890A" fails.
            If Trim(PIVA) <> "" Then
                If Not PIVA.Length = 11 Or Not IsNumeric(PIVA) Then
                    If Msg Then MsgBox(Controllo2, 48)
                    Return False
                End If
            End If
            ' Only the length is enforced: any 5 characters pass, digits or not.
            If CAP <> "" Then
                If Not CAP.Length = 5 Then
                    If Msg Then MsgBox(Controllo3, 48)
                    Return False
                End If
            End If
        End If
        ' One phone number is enough, either Telefono or Telefono2.
        If Telefono = "" And Telefono2 = "" Then
            If Msg Then MsgBox(Controllo4, 48)
            Return False
        End If
        If Email <> "" Then
            If Not Me.Email.Contains("@") Then
                If Msg Then MsgBox(Controllo5, 48)
                Return False
            End If
            ' Must stay before the Split on "." below: if the domain had no dot, that Split would
            ' return one element and index 1 would throw.
            If Not Me.Email.Split({"@"c}, 2)(1) Like "*.*" Then
                If Msg Then MsgBox(Controllo5, 48)
                Return False
            End If
            ' Only the text after the first dot is tested, so "a@.it" passes because "it" follows
            ' the dot.
            If Split(Me.Email.Split({"@"c}, 2)(1), ".", 2)(1) = "" Then
                If Msg Then MsgBox(Controllo5, 48)
                Return False
            End If
        End If


        Return True

    End Function

    ''' <summary>
    ''' The store and web-app addresses that sendLinkApp appends to its greeting.
    ''' </summary>
    Private Const linkAppGooglePlay As String = "https://play.google.com/store/apps/details?id=com.example.ixneto&gl=IT"
    Private Const linkApp As String = "http://www.salon-booking.example/webapp"

    ''' <summary>
    ''' Opens a WhatsApp send-message URL with a greeting plus an app link for the given phone
    ''' number. It acts only when sender is exactly a Button; which of the two links is used depends
    ''' on the button's Name. A button with any other name sends the greeting alone.
    ''' </summary>
    Public Shared Sub sendLinkApp(ByVal telText As String, ByVal sender As Object)
        ' Compares the runtime type name, so a control derived from Button has a different name
        ' and the call does nothing.
        If sender.GetType.Name = "Button" Then
            Dim telnum As String = telText.Trim
            Dim weblink As String = "Salve, ecco il link per prenotare i tuoi appuntamenti online: "
            ' An empty or non-numeric number stops here with a message, before any URL is built.
            If telnum = String.Empty OrElse IsNumeric(telnum) = False Then
                funzioni_pubbliche.MsgBox("Inserire il numero di telefono!", 48)
                Exit Sub
            Else
                If CType(sender, Button).Name = "sendAppLinkAndroidButton" Then
                    weblink = weblink & linkAppGooglePlay
                ElseIf CType(sender, Button).Name = "sendAppLinkiPhoneButton" Then
                    weblink = weblink & linkApp
                End If
                ' A 10-digit number is taken as national and gets the 39 country prefix. Example:
                ' "0123456789" becomes "390123456789"; numbers of any other length are sent
                ' unchanged.
                If telnum.Length = 10 Then telnum = "39" & telnum
                ' Process.Start hands the URL to the system's default handler, normally the
                ' browser.
                Process.Start("https://api.whatsapp.com/send?phone=" & telnum & "&text=" & weblink)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts this instance as a new Cliente row. Several columns do not come from the properties:
    ''' Centro is the logged-in user's centre, DEL is 'False', Punti is 0, InvioDefault is 3 and
    ''' DataInserimento is the server's GETDATE(). The new row's ID is not read back, so the
    ''' instance keeps its current ID.
    ''' </summary>
    Public Sub addnewcliente(Optional ByVal message As Boolean = True)
        Dim MsgBoxAvvenutaConferma1 As String = My.Resources.clClass_07
        ' Each column in this list lines up with the placeholder at the same position in VALUES;
        ' adding a column means adding both at matching positions and binding the new parameter
        ' below.
        Dim qry As String = "INSERT INTO Cliente (Nome, Cognome, DataNascita, Sesso, CF, Telefono, Telefono2, Indirizzo, Città, Provincia, " &
                            "CAP, Email, Professione, Allergie, Note, LuogoNascita, " &
                            "RagioneSociale, Centro, PIVA, DEL, Punti, InvioDefault, DataInserimento, tipocapello,spesscapello, altrotipcap, altrospesscap, sconto, idCampagna, pic, barcode, " &
                            "altezza, comeConosciuto, fumatrice, operazioniRecenti, " &
                              "farmaci, disturbiGenerali, sport, diuresi, gravidanza, menopausa, cicloIrr, anticoncezionali, fototipo, pelle_grassa, pelle_secca, pelle_lipidica, " &
                              "pelle_impura, pelle_sensibile, pelle_acneica, inesViso, inesCorpo, tipoAlim, pianoAlim, assDrenStr, assIntStr, noteAlim, " &
                              "pianoAlim_daQuando, patologie, lampade, diuresi_lacqua, pelle_mista, pelle_couperose, pelle_rugosa, pelle_discromia, " &
                              "pelle_asfittica, celluliteBit, celluliteStr, intestino, cremaCorpoBit, cremaCorpoStr, cremaVisoBit, cremaVisoStr, " &
                              "esteticaAvanzata, adipe, relax_cutaneo, teleangectasia, color, idColore, idSfumatura, idColoreOld, idSfumaturaOld, storicoColori, " &
                              "artrosi, placche, malattie, vaccinatocovid, placcheText, malattieText,mesiGravidanza, civico, provinciaNascita, straniero ) " &
                              "VALUES (@Param1,@Param2,@Param3,@Param4,@Param5,@Param6,@Param7,@Param8,@Param9,@Param10,@Param11,@Param12,@Param13,@Param14,@Param15,@Param16,@Param17,@Centro,@PIVA,'False', 0, @invio, GETDATE(), " &
                              "@tipocapello, @spesscapello, @altrotipcap, @altrospesscap, @sconto, @idCampagna, @pic, @barcode, @altezza, @comeConosciuto, @fumatrice, @operazioniRecenti, @farmaci, @disturbiGenerali, @sport, @diuresi, @gravidanza, @menopausa, @cicloIrr, @anticoncezionali, @fototipo, @pelle_grassa, @pelle_secca, @pelle_lipidica, @pelle_impura, @pelle_sensibile, @pelle_acneica, @inesViso, @inesCorpo, @tipoAlim, @seguePiano, @assDren, @assInt, @noteAlim, @daquando, @patologie, @lampade, @diuresiacqua, @pelle_mista, @pelle_couperose, @pelle_rugosa, @pelle_discromia, @pelle_asfittica, @celluliteBit, @celluliteStr, @intestino, @cremaCorpoBit, @cremaCorpoStr, @cremaVisoBit, @cremaVisoStr, @esteticaAvanzata, @adipe, @relax_cutaneo, @teleangectasia, @color, @idColore, @idSfumatura, @idColoreOld, @idSfumaturaOld, @storicoColori, " &
                              "@artrosi, @placche, @malattie, @vaccinatocovid, @placcheText, @malattieText,@mesiGravidanza, @civico, @provinciaNascita, @straniero )"
        ' Built before the Try so the Catch can pass the command to Stack.CatchError.
        Dim cmdins As New SqlCeCommand(qry, New SqlCeConnection(Conn.ConnectionString))

        Try
            With Me
                Dim pnome As String = .Nome
                Dim pcognome As String = .Cognome
                Dim ptelefono As String = .Telefono

                ' The first 17 parameters are declared with explicit DbTypes (DataNascita as
                ' DateTime, the rest as String). The remaining ones use AddWithValue, which infers
                ' the type from the .NET value.
                Dim param1 As New SqlCeParameter
                With param1
                    .ParameterName = "@Param1"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = pnome
                End With
                cmdins.Parameters.Add(param1)

                Dim param2 As New SqlCeParameter
                With param2
                    .ParameterName = "@Param2"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = pcognome
                End With
                cmdins.Parameters.Add(param2)

                Dim param3 As New SqlCeParameter
                With param3
                    .ParameterName = "@Param3"
                    .DbType = DbType.DateTime
                    .Direction = ParameterDirection.Input
                    .Value = Me.DataNascita
                End With
                cmdins.Parameters.Add(param3)

                Dim param4 As New SqlCeParameter
                With param4
                    .ParameterName = "@Param4"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Sesso
                End With
                cmdins.Parameters.Add(param4)

                Dim param5 As New SqlCeParameter
                With param5
                    .ParameterName = "@Param5"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.CF
                End With
                cmdins.Parameters.Add(param5)

                Dim param6 As New SqlCeParameter
                With param6
                    .ParameterName = "@Param6"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = ptelefono
                End With
                cmdins.Parameters.Add(param6)

                Dim param7 As New SqlCeParameter
                With param7
                    .ParameterName = "@Param7"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Telefono2
                End With
                cmdins.Parameters.Add(param7)

                Dim param8 As New SqlCeParameter
                With param8
                    .ParameterName = "@Param8"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Indirizzo
                End With
                cmdins.Parameters.Add(param8)

                Dim param9 As New SqlCeParameter
                With param9
                    .ParameterName = "@Param9"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Città
                End With
                cmdins.Parameters.Add(param9)

                Dim param10 As New SqlCeParameter
                With param10
                    .ParameterName = "@Param10"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Provincia
                End With
                cmdins.Parameters.Add(param10)

                Dim param11 As New SqlCeParameter
                With param11
                    .ParameterName = "@Param11"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.CAP
                End With
                cmdins.Parameters.Add(param11)

                Dim param12 As New SqlCeParameter
                With param12
                    .ParameterName = "@Param12"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Email
                End With
                cmdins.Parameters.Add(param12)

                Dim param13 As New SqlCeParameter
                With param13
                    .ParameterName = "@Param13"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Professione
                End With
                cmdins.Parameters.Add(param13)

                Dim param14 As New SqlCeParameter
                With param14
                    .ParameterName = "@Param14"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Allergie
                End With
                cmdins.Parameters.Add(param14)

                Dim param15 As New SqlCeParameter
                With param15
                    .ParameterName = "@Param15"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Note
                End With
                cmdins.Parameters.Add(param15)

                Dim param16 As New SqlCeParameter
                With param16
                    .ParameterName = "@Param16"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.LuogoNascita
                End With
                cmdins.Parameters.Add(param16)

                Dim param17 As New SqlCeParameter
                With param17
                    .ParameterName = "@Param17"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.RagioneSociale
                End With
                cmdins.Parameters.Add(param17)

                ' Takes the centre from UtenteLoggato, not from Me.Centro, so a client is always
                ' filed under the logged-in user's centre.
                cmdins.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
                cmdins.Parameters.AddWithValue("@PIVA", Me.PIVA)
                ' Literal 3, matching the property's default; a different InvioDefault on the
                ' instance is not saved by this insert.
                cmdins.Parameters.AddWithValue("@invio", 3)
                cmdins.Parameters.AddWithValue("@tipocapello", Me.tipoCapello)
                cmdins.Parameters.AddWithValue("@spesscapello", Me.spessoreCapello)
                cmdins.Parameters.AddWithValue("@altrotipcap", Me.altrotipoCapello)
                cmdins.Parameters.AddWithValue("@altrospesscap", Me.altrospessoreCapello)
                cmdins.Parameters.AddWithValue("@sconto", Me.scontoFisso)
                cmdins.Parameters.AddWithValue("@idCampagna", Me.idCampagna)
                cmdins.Parameters.AddWithValue("@barcode", Me.barcode)

                ' A missing photo is stored as an empty array, which CaricaDati later skips.
                Dim ProfileImgByte As Byte() = If(pic Is Nothing, New Byte() {}, CType(converter.ConvertTo(pic, GetType(Byte())), Byte()))
                cmdins.Parameters.AddWithValue("@pic", ProfileImgByte)
                cmdins.Parameters.AddWithValue("@altezza", Me.altezza)
                cmdins.Parameters.AddWithValue("@comeConosciuto", Me.comeConosciuto)
                cmdins.Parameters.AddWithValue("@fumatrice", Me.fumatrice)
                cmdins.Parameters.AddWithValue("@operazioniRecenti", Me.operazioniRecenti)
                cmdins.Parameters.AddWithValue("@farmaci", Me.farmaci)
                cmdins.Parameters.AddWithValue("@disturbiGenerali", Me.disturbiGenerali)
                cmdins.Parameters.AddWithValue("@sport", Me.sport)
                cmdins.Parameters.AddWithValue("@diuresi", Me.diuresi)
                cmdins.Parameters.AddWithValue("@gravidanza", Me.gravidanza)
                cmdins.Parameters.AddWithValue("@menopausa", Me.menopausa)
                cmdins.Parameters.AddWithValue("@cicloIrr", Me.cicloIrregolare)
                cmdins.Parameters.AddWithValue("@anticoncezionali", Me.anticoncezionali)
                cmdins.Parameters.AddWithValue("@fototipo", Me.fototipo)
                cmdins.Parameters.AddWithValue("@pelle_grassa", Me.pelle_grassa)
                cmdins.Parameters.AddWithValue("@pelle_secca", Me.pelle_secca)
                cmdins.Parameters.AddWithValue("@pelle_lipidica", Me.pelle_lipidica)
                cmdins.Parameters.AddWithValue("@pelle_impura", Me.pelle_impura)
                cmdins.Parameters.AddWithValue("@pelle_sensibile", Me.pelle_sensibile)
                cmdins.Parameters.AddWithValue("@pelle_acneica", Me.pelle_acneica)
                cmdins.Parameters.AddWithValue("@pelle_mista", Me.pelle_mista)
                cmdins.Parameters.AddWithValue("@pelle_couperose", Me.pelle_couperose)
                cmdins.Parameters.AddWithValue("@pelle_rugosa", Me.pelle_rugosa)
                cmdins.Parameters.AddWithValue("@pelle_discromia", Me.pelle_discromia)
                cmdins.Parameters.AddWithValue("@pelle_asfittica", Me.pelle_asfittica)
                cmdins.Parameters.AddWithValue("@inesViso", Me.inestetismiViso)
                cmdins.Parameters.AddWithValue("@inesCorpo", Me.inestetismiCorpo)
                cmdins.Parameters.AddWithValue("@tipoAlim", Me.tipoAlimentazioneRegolare)
                cmdins.Parameters.AddWithValue("@seguePiano", Me.seguePianoAlimentare)
                cmdins.Parameters.AddWithValue("@noteAlim", Me.noteAlimentazione)
                cmdins.Parameters.AddWithValue("@assDren", Me.assunzioneDrenanti)
                cmdins.Parameters.AddWithValue("@assInt", Me.assunzioneIntegratori)
                cmdins.Parameters.AddWithValue("@daquando", Me.daQuandoPianoAlimentare)
                cmdins.Parameters.AddWithValue("@patologie", Me.patologie)
                cmdins.Parameters.AddWithValue("@lampade", Me.lampade)
                cmdins.Parameters.AddWithValue("@diuresiacqua", Me.diuresi_acquaGG)
                cmdins.Parameters.AddWithValue("@celluliteBit", Me.celluliteBit)
                cmdins.Parameters.AddWithValue("@celluliteStr", Me.celluliteStr)
                cmdins.Parameters.AddWithValue("@intestino", Me.intestino)
                cmdins.Parameters.AddWithValue("@cremaCorpoBit", Me.cremaCorpoBit)
                cmdins.Parameters.AddWithValue("@cremaCorpoStr", Me.cremaCorpoStr)
                cmdins.Parameters.AddWithValue("@cremaVisoBit", Me.cremaVisoBit)
                cmdins.Parameters.AddWithValue("@cremaVisoStr", Me.cremaVisoStr)
                cmdins.Parameters.AddWithValue("@esteticaAvanzata", Me.esteticaAvanzata)
                cmdins.Parameters.AddWithValue("@adipe", Me.adipe)
                cmdins.Parameters.AddWithValue("@relax_cutaneo", Me.relax_cutaneo)
                cmdins.Parameters.AddWithValue("@teleangectasia", Me.teleangectasia)

                ' Transparent is saved as an empty string; any other colour as its ToArgb integer.
                If Me.color = Color.Transparent Then
                    cmdins.Parameters.AddWithValue("@color", "")
                Else
                    cmdins.Parameters.AddWithValue("@color", Me.color.ToArgb)
                End If
                cmdins.Parameters.AddWithValue("@idColore", Me.idColore)
                cmdins.Parameters.AddWithValue("@idColoreOld", Me.idColoreOld)
                cmdins.Parameters.AddWithValue("@idSfumatura", Me.idSfumatura)
                cmdins.Parameters.AddWithValue("@idSfumaturaOld", Me.idSfumaturaOld)
                cmdins.Parameters.AddWithValue("@storicoColori", Me.storicoColori)

                cmdins.Parameters.AddWithValue("@artrosi", Me.artrosiBit)
                cmdins.Parameters.AddWithValue("@placche", Me.placcheBit)
                cmdins.Parameters.AddWithValue("@malattie", Me.malattieBit)
                cmdins.Parameters.AddWithValue("@vaccinatocovid", Me.vaccinatoCovid)
                cmdins.Parameters.AddWithValue("@placcheText", Me.placcheText)
                cmdins.Parameters.AddWithValue("@malattieText", Me.malattieText)
                cmdins.Parameters.AddWithValue("@mesiGravidanza", Me.mesiGravidanza)
                cmdins.Parameters.AddWithValue("@civico", Me.Civico)

                cmdins.Parameters.AddWithValue("@provinciaNascita", Me.provinciaNascita)
                cmdins.Parameters.AddWithValue("@straniero", Me.clienteStraniero)

            End With

            Dim ins As New dbInterface.dbInterface
            ins.ConvertSqlCeToInterface(cmdins)
            ' The confirmation box appears only after the insert ran without throwing and only
            ' when message is True.
            If message Then
                MsgBox(MsgBoxAvvenutaConferma1, 64)
            End If

        Catch ex As Exception
            Stack.CatchError(ex, cmdins, "")
        Finally
            ' In Finally so the cached client table is discarded even after a failed insert.
            dtPublic._dtClientiPublic = Nothing
        End Try


    End Sub
    ''' <summary>
    ''' Removes the row physically, unlike deleteclientelogico; rows in other tables that refer to
    ''' this client are not touched here.
    ''' </summary>
    Public Sub deletecliente(ByVal id As Integer)
        Dim qry As String = "DELETE FROM Cliente WHERE ID =@Param1"

        Dim cmdel As SqlCeCommand
        cmdel = New SqlCeCommand(qry, New SqlCeConnection(Conn.ConnectionString))
        Try
            Dim param1 As New SqlCeParameter()
            With param1
                .ParameterName = "@Param1"
                ' The Integer id is bound as Int64.
                .DbType = DbType.Int64
                .Direction = ParameterDirection.Input
                .Value = id
            End With
            cmdel.Parameters.Add(param1)
            Dim del As New dbInterface.dbInterface
            del.ConvertSqlCeToInterface(cmdel)

        Catch ex As Exception
            Stack.CatchError(ex, cmdel, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Soft delete: the row stays, but every query filtering DEL='False' (and the cache lookups in
    ''' NumClienteExist and Exist) stops seeing it. RestituisciDTconEliminati still returns it.
    ''' </summary>
    Public Sub deleteclientelogico(ByVal id As Integer)
        Dim qry As String = "UPDATE Cliente SET DEL='True' WHERE ID =@Param1"

        Dim cmdel As SqlCeCommand
        cmdel = New SqlCeCommand(qry, New SqlCeConnection(Conn.ConnectionString))
        Try
            Dim param1 As New SqlCeParameter()
            With param1
                .ParameterName = "@Param1"
                .DbType = DbType.Int64
                .Direction = ParameterDirection.Input
                .Value = id
            End With
            cmdel.Parameters.Add(param1)
            Dim del As New dbInterface.dbInterface
            del.ConvertSqlCeToInterface(cmdel)

        Catch ex As Exception
            Stack.CatchError(ex, cmdel, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites almost every column of the client with the given id from the properties, then shows
    ''' a confirmation. Centro, DEL, DataInserimento, sconto, scontoType, semaforo, ultimoAzzPunti
    ''' and the GDPR columns are left alone; setScontoCl, setSemaforo, AssegnaPremio and
    ''' scriviFileGDPR change those. Load the instance with CaricaDati first, or unloaded properties
    ''' overwrite the stored values with their defaults.
    ''' </summary>
    Public Sub modcliente(ByVal id As Integer)

        Dim MsgBoxAvvenutaConferma As String = My.Resources.clClass_08

        ' The placeholder numbers differ from addnewcliente: here @Param16 is the WHERE key,
        ' LuogoNascita is @Param17 and RagioneSociale is @Param18.
        Dim qry As String = "UPDATE Cliente SET Nome = @Param1, Cognome =@Param2, DataNascita =@Param3, Sesso =@Param4, CF =@Param5, Telefono = @Param6, Telefono2 =@Param7, 
Indirizzo =@Param8, Città =@Param9, Provincia = @Param10, CAP =@Param11, Email=@Param12, Professione =@Param13, Allergie =@Param14, 
Note =@Param15, LuogoNascita =@Param17, RagioneSociale =@Param18, PIVA=@PIVA, Punti=@Punti, InvioDefault=@invio, 
tipocapello=@tipocapello, spesscapello=@spesscapello, altrotipcap=@altrotipcap, altrospesscap=@altrospesscap, pic=@pic, 
barcode=@barcode, idCampagna=@idC, altezza=@altezza, comeConosciuto=@comeConosciuto, fumatrice=@fumatrice, 
operazioniRecenti=@operazioniRecenti, farmaci=@farmaci, disturbiGenerali=@disturbiGenerali, sport=@sport, diuresi=@diuresi, gravidanza=@gravidanza, menopausa=@menopausa, cicloIrr=@cicloIrr, anticoncezionali=@anticoncezionali,  
fototipo=@fototipo, pelle_grassa=@pelle_grassa, pelle_secca=@pelle_secca, pelle_lipidica=@pelle_lipidica, pelle_impura=@pelle_impura, pelle_sensibile=@pelle_sensibile, pelle_acneica=@pelle_acneica, inesViso=@inesViso, inesCorpo=@inesCorpo,   
tipoAlim=@tipoAlim, pianoAlim=@seguePiano, assDrenStr=@assDren, assIntStr=@assInt, noteAlim=@noteAlim, pianoAlim_daQuando=@daquando, patologie=@patologie, lampade=@lampade, diuresi_lacqua=@diuresiacqua, 
pelle_mista=@pelle_mista, pelle_couperose=@pelle_couperose, pelle_rugosa=@pelle_rugosa, pelle_discromia=@pelle_discromia, pelle_asfittica=@pelle_asfittica, celluliteBit=@celluliteBit, celluliteStr=@celluliteStr, intestino=@intestino, 
cremaCorpoBit=@cremaCorpoBit, cremaCorpoStr=@cremaCorpoStr, cremaVisoBit=@cremaVisoBit, cremaVisoStr=@cremaVisoStr, esteticaAvanzata=@esteticaAvanzata, adipe=@adipe, relax_cutaneo=@relax_cutaneo, teleangectasia=@teleangectasia, color=@color,
idColore=@idColore, idColoreOld=@idColoreOld, idSfumatura=@idSfumatura, idSfumaturaOld=@idSfumaturaOld, storicoColori=@storicoColori, 
artrosi=@artrosi, placche=@placche, malattie=@malattie, vaccinatocovid=@vaccinatocovid, placcheText=@placcheText, malattieText=@malattieText, mesiGravidanza=@mesiGravidanza, civico=@civico, provinciaNascita=@provinciaNascita, straniero=@straniero     
WHERE ID=@Param16"

        Dim cmup As New SqlCeCommand(qry, New SqlCeConnection(Conn.ConnectionString))

        Try
            With Me
                Dim pnome As String = .Nome
                Dim pcognome As String = .Cognome
                Dim ptelefono As String = .Telefono

                Dim param1 As New SqlCeParameter
                With param1
                    .ParameterName = "@Param1"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = pnome
                End With
                cmup.Parameters.Add(param1)

                Dim param2 As New SqlCeParameter
                With param2
                    .ParameterName = "@Param2"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = pcognome
                End With
                cmup.Parameters.Add(param2)

                Dim param3 As New SqlCeParameter
                With param3
                    .ParameterName = "@Param3"
                    .DbType = DbType.DateTime
                    .Direction = ParameterDirection.Input
                    .Value = Me.DataNascita
                End With
                cmup.Parameters.Add(param3)

                Dim param4 As New SqlCeParameter
                With param4
                    .ParameterName = "@Param4"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Sesso
                End With
                cmup.Parameters.Add(param4)

                Dim param5 As New SqlCeParameter
                With param5
                    .ParameterName = "@Param5"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.CF
                End With
                cmup.Parameters.Add(param5)

                Dim param6 As New SqlCeParameter
                With param6
                    .ParameterName = "@Param6"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = ptelefono
                End With
                cmup.Parameters.Add(param6)

                Dim param7 As New SqlCeParameter
                With param7
                    .ParameterName = "@Param7"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Telefono2
                End With
                cmup.Parameters.Add(param7)

                Dim param8 As New SqlCeParameter
                With param8
                    .ParameterName = "@Param8"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Indirizzo
                End With
                cmup.Parameters.Add(param8)

                Dim param9 As New SqlCeParameter
                With param9
                    .ParameterName = "@Param9"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Città
                End With
                cmup.Parameters.Add(param9)

                Dim param10 As New SqlCeParameter
                With param10
                    .ParameterName = "@Param10"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Provincia
                End With
                cmup.Parameters.Add(param10)

                Dim param11 As New SqlCeParameter
                With param11
                    .ParameterName = "@Param11"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.CAP
                End With
                cmup.Parameters.Add(param11)

                Dim param12 As New SqlCeParameter
                With param12
                    .ParameterName = "@Param12"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Email
                End With
                cmup.Parameters.Add(param12)

                Dim param13 As New SqlCeParameter
                With param13
                    .ParameterName = "@Param13"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Professione
                End With
                cmup.Parameters.Add(param13)

                Dim param14 As New SqlCeParameter
                With param14
                    .ParameterName = "@Param14"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Allergie
                End With
                cmup.Parameters.Add(param14)

                Dim param15 As New SqlCeParameter
                With param15
                    .ParameterName = "@Param15"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.Note
                End With
                cmup.Parameters.Add(param15)

                ' Binds the id argument, not Me.ID, as the row selector.
                Dim param16 As New SqlCeParameter
                With param16
                    .ParameterName = "@Param16"
                    .DbType = DbType.Int64
                    .Direction = ParameterDirection.Input
                    .Value = id
                End With
                cmup.Parameters.Add(param16)

                Dim param17 As New SqlCeParameter
                With param17
                    .ParameterName = "@Param17"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.LuogoNascita
                End With
                cmup.Parameters.Add(param17)

                Dim param18 As New SqlCeParameter
                With param18
                    .ParameterName = "@Param18"
                    .DbType = DbType.String
                    .Direction = ParameterDirection.Input
                    .Value = Me.RagioneSociale
                End With
                cmup.Parameters.Add(param18)

                cmup.Parameters.AddWithValue("@PIVA", Me.PIVA)
                ' Punti is written from the property, so points changed elsewhere since this
                ' instance was loaded are overwritten.
                cmup.Parameters.AddWithValue("@Punti", Me.Punti)
                cmup.Parameters.AddWithValue("@invio", Me.InvioDefault)
                cmup.Parameters.AddWithValue("@tipocapello", Me.tipoCapello)
                cmup.Parameters.AddWithValue("@spesscapello", Me.spessoreCapello)
                cmup.Parameters.AddWithValue("@altrotipcap", Me.altrotipoCapello)
                cmup.Parameters.AddWithValue("@altrospesscap", Me.altrospessoreCapello)

                cmup.Parameters.AddWithValue("@barcode", Me.barcode)
                cmup.Parameters.AddWithValue("@idC", Me.idCampagna)
                cmup.Parameters.AddWithValue("@altezza", Me.altezza)
                cmup.Parameters.AddWithValue("@comeConosciuto", Me.comeConosciuto)
                cmup.Parameters.AddWithValue("@fumatrice", Me.fumatrice)
                cmup.Parameters.AddWithValue("@operazioniRecenti", Me.operazioniRecenti)
                cmup.Parameters.AddWithValue("@farmaci", Me.farmaci)
                cmup.Parameters.AddWithValue("@disturbiGenerali", Me.disturbiGenerali)
                cmup.Parameters.AddWithValue("@sport", Me.sport)
                cmup.Parameters.AddWithValue("@diuresi", Me.diuresi)
                cmup.Parameters.AddWithValue("@gravidanza", Me.gravidanza)
                cmup.Parameters.AddWithValue("@menopausa", Me.menopausa)
                cmup.Parameters.AddWithValue("@cicloIrr", Me.cicloIrregolare)
                cmup.Parameters.AddWithValue("@anticoncezionali", Me.anticoncezionali)
                cmup.Parameters.AddWithValue("@fototipo", Me.fototipo)
                cmup.Parameters.AddWithValue("@pelle_grassa", Me.pelle_grassa)
                cmup.Parameters.AddWithValue("@pelle_secca", Me.pelle_secca)
                cmup.Parameters.AddWithValue("@pelle_lipidica", Me.pelle_lipidica)
                cmup.Parameters.AddWithValue("@pelle_impura", Me.pelle_impura)
                cmup.Parameters.AddWithValue("@pelle_sensibile", Me.pelle_sensibile)
                cmup.Parameters.AddWithValue("@pelle_acneica", Me.pelle_acneica)
                cmup.Parameters.AddWithValue("@pelle_mista", Me.pelle_mista)
                cmup.Parameters.AddWithValue("@pelle_couperose", Me.pelle_couperose)
                cmup.Parameters.AddWithValue("@pelle_rugosa", Me.pelle_rugosa)
                cmup.Parameters.AddWithValue("@pelle_discromia", Me.pelle_discromia)
                cmup.Parameters.AddWithValue("@pelle_asfittica", Me.pelle_asfittica)
                cmup.Parameters.AddWithValue("@inesViso", Me.inestetismiViso)
                cmup.Parameters.AddWithValue("@inesCorpo", Me.inestetismiCorpo)
                cmup.Parameters.AddWithValue("@tipoAlim", Me.tipoAlimentazioneRegolare)
                cmup.Parameters.AddWithValue("@seguePiano", Me.seguePianoAlimentare)
                cmup.Parameters.AddWithValue("@noteAlim", Me.noteAlimentazione)
                cmup.Parameters.AddWithValue("@assDren", Me.assunzioneDrenanti)
                cmup.Parameters.AddWithValue("@assInt", Me.assunzioneIntegratori)
                cmup.Parameters.AddWithValue("@daquando", Me.daQuandoPianoAlimentare)
                cmup.Parameters.AddWithValue("@patologie", Me.patologie)
                cmup.Parameters.AddWithValue("@lampade", Me.lampade)
                cmup.Parameters.AddWithValue("@diuresiacqua", Me.diuresi_acquaGG)
                cmup.Parameters.AddWithValue("@celluliteBit", Me.celluliteBit)
                cmup.Parameters.AddWithValue("@celluliteStr", Me.celluliteStr)
                cmup.Parameters.AddWithValue("@intestino", Me.intestino)
                cmup.Parameters.AddWithValue("@cremaCorpoBit", Me.cremaCorpoBit)
                cmup.Parameters.AddWithValue("@cremaCorpoStr", Me.cremaCorpoStr)
                cmup.Parameters.AddWithValue("@cremaVisoBit", Me.cremaVisoBit)
                cmup.Parameters.AddWithValue("@cremaVisoStr", Me.cremaVisoStr)
                cmup.Parameters.AddWithValue("@esteticaAvanzata", Me.esteticaAvanzata)
                cmup.Parameters.AddWithValue("@adipe", Me.adipe)
                cmup.Parameters.AddWithValue("@relax_cutaneo", Me.relax_cutaneo)
                cmup.Parameters.AddWithValue("@teleangectasia", Me.teleangectasia)

                cmup.Parameters.AddWithValue("@idColore", Me.idColore)
                cmup.Parameters.AddWithValue("@idColoreOld", Me.idColoreOld)
                cmup.Parameters.AddWithValue("@idSfumatura", Me.idSfumatura)
                cmup.Parameters.AddWithValue("@idSfumaturaOld", Me.idSfumaturaOld)
                cmup.Parameters.AddWithValue("@storicoColori", Me.storicoColori)

                cmup.Parameters.AddWithValue("@artrosi", Me.artrosiBit)
                cmup.Parameters.AddWithValue("@placche", Me.placcheBit)
                cmup.Parameters.AddWithValue("@malattie", Me.malattieBit)
                cmup.Parameters.AddWithValue("@vaccinatocovid", Me.vaccinatoCovid)
                cmup.Parameters.AddWithValue("@placcheText", Me.placcheText)
                cmup.Parameters.AddWithValue("@malattieText", Me.malattieText)
                cmup.Parameters.AddWithValue("@mesiGravidanza", Me.mesiGravidanza)
                cmup.Parameters.AddWithValue("@civico", Me.Civico)
                cmup.Parameters.AddWithValue("@provinciaNascita", Me.provinciaNascita)
                cmup.Parameters.AddWithValue("@straniero", Me.clienteStraniero)
                ' Same colour encoding as the insert.
                If Me.color = Color.Transparent Then
                    cmup.Parameters.AddWithValue("@color", "")

                Else
                    cmup.Parameters.AddWithValue("@color", Me.color.ToArgb)
                End If


            End With

            ' Bound outside the With block; an absent photo again becomes an empty array.
            Dim ProfileImgByte As Byte() = If(pic Is Nothing, New Byte() {}, CType(converter.ConvertTo(pic, GetType(Byte())), Byte()))
            cmup.Parameters.AddWithValue("@pic", ProfileImgByte)

            Dim upd As New dbInterface.dbInterface
            upd.ConvertSqlCeToInterface(cmup)
            ' Shown after every update that did not throw; there is no flag to suppress it, unlike
            ' addnewcliente.
            funzioni_pubbliche.MsgBox(MsgBoxAvvenutaConferma, 64)

        Catch ex As Exception
            Stack.CatchError(ex, cmup, "")
        End Try
        ' Placed after the Try, so it also runs when the update failed and the exception was
        ' passed to Stack.CatchError.
        dtPublic._dtClientiPublic = Nothing
    End Sub
    ''' <summary>
    ''' Reports whether another non-deleted client of the logged-in centre already has this CF,
    ''' optionally warning with the clClass_09 message. An empty CF returns False without querying.
    ''' </summary>
    Public Function clienteexist(Optional ByVal msg As Boolean = True) As Boolean

        Dim controllocliente1 As String = My.Resources.clClass_09

        If CF = "" Then
            Return False
        End If
        ' Stays Nothing if the query throws, and Nothing converts to False on return.
        Dim result = Nothing
        Dim Convalidate As New dbInterface.dbInterface
        ' No wildcards are added, so LIKE compares against the CF text itself.
        Dim Qry As String = "SELECT COUNT(*) AS Expr1 FROM Cliente WHERE (Centro = @Param2) AND (CF LIKE @CF) AND DEL='False'"
        Dim cmdSel As New SqlCeCommand(Qry, New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        Dim pnome As String = Me.Nome
        Dim pcognome As String = Me.Cognome
        Dim ptelefono As String = Me.Telefono
        cmdSel.Parameters.AddWithValue("@CF", Me.CF)
        Try
            Dim ClientiDt As DataTable = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)
            For Each row As DataRow In ClientiDt.Rows
                ' COUNT(*) yields exactly one row, so this loop decides the result once.
                If row("Expr1") = 0 Then
                    result = False
                Else
                    result = True
                    If msg Then MsgBox(controllocliente1, 48)

                End If

            Next

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return result

    End Function

    Public Function RestituisciTutteEmail() As String

        Dim result As String = ""
        Dim Convalidate As New dbInterface.dbInterface
        Dim Qry As String = "SELECT Email FROM Cliente WHERE Centro=@Centro AND DEL='False'"
        Dim cmdSel As New SqlCeCommand(Qry, New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@Centro", Me.Centro.ID)
        Try
            Dim ClientiDt As DataTable = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)

            If ClientiDt.Rows.Count > 0 Then
                For Each row As DataRow In ClientiDt.Rows
                    If row.Item(0) <> "" Then
                        result &= row.Item(0) & ";"
                    End If
                Next
            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return result

    End Function

    Public Function returnNomeECognome() As String
        Return Nome & " " & Cognome
    End Function

    ''' <summary>
    ''' Returns True when at least one non-deleted client of the logged-in centre has a birthday
    ''' today, counting only birth years after 1900 and before the current year minus 2.
    ''' </summary>
    Public Function VerificaCompleanniGiornalieri() As Boolean

        Dim result As Boolean = False
        Dim Convalidate As New dbInterface.dbInterface
        ' Year rule example: in year Y a birth year must be at most Y - 3, so clients born in the
        ' last three calendar years are skipped; the > 1900 test drops the sentinel date.
        Dim Qry As String = "SELECT COUNT(*) AS EXPR FROM Cliente WHERE DATEPART(day, DataNascita) = DATEPART(day, GETDATE()) AND DATEPART(month, DataNascita) = DATEPART(month, GETDATE()) AND DATEPART(year, DataNascita) < DATEPART(year, GETDATE()) - 2 AND DATEPART(year, DataNascita) > 1900 AND Centro = @Centro AND DEL='False'"
        Dim cmdSel As New SqlCeCommand(Qry, New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
        Try
            Dim ClientiDt As DataTable = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)
            If ClientiDt.Rows.Count > 0 Then
                If ClientiDt.Rows(0).Item(0) > 0 Then
                    result = True
                End If
            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Return result

    End Function

    ''' <summary>
    ''' Today's birthdays for the logged-in centre, with the columns used for greetings. Unlike
    ''' VerificaCompleanniGiornalieri it has no "more than two years old" filter, so the two can
    ''' disagree for very recent birth years.
    ''' </summary>
    Public Function RestituisciMailCompleanni() As DataTable

        Dim result As New DataTable
        Dim cmdSel As New SqlCeCommand("SELECT Email, Nome, Telefono, Telefono2, InvioDefault, ID, Cognome FROM Cliente WHERE DATEPART(day, DataNascita) = DATEPART(day, GETDATE()) AND DATEPART(month, DataNascita) = DATEPART(month, GETDATE()) AND DATEPART(year, DataNascita) > 1900 AND Centro = @Centro AND DEL='False'", New SqlCeConnection(Conn.ConnectionString))
        Dim Sqlsda As New SqlCeDataAdapter(cmdSel)
        cmdSel.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
        Try
            Dim Convalidate As New dbInterface.dbInterface
            result = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)


        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally

        End Try
        Return result

    End Function

    ''' <summary>
    ''' Same as the parameterless overload but matches day and month of d1 instead of today; the
    ''' year of d1 is ignored.
    ''' </summary>
    Public Function RestituisciMailCompleanni(ByVal d1 As Date) As DataTable

        Dim result As New DataTable
        Dim cmdSel As New SqlCeCommand("SELECT Email, Nome, Telefono, Telefono2, InvioDefault, ID, Cognome FROM Cliente WHERE DATEPART(day, DataNascita) = DATEPART(day, @d1) AND DATEPART(month, DataNascita) = DATEPART(month, @d1) AND DATEPART(year, DataNascita) > 1900 AND Centro = @Centro AND DEL='False'", New SqlCeConnection(Conn.ConnectionString))
        Dim Sqlsda As New SqlCeDataAdapter(cmdSel)
        cmdSel.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
        cmdSel.Parameters.AddWithValue("@d1", d1)
        Try
            Dim Convalidate As New dbInterface.dbInterface
            result = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)


        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally

        End Try
        Return result

    End Function


    ''' <summary>
    ''' Classifies the client by the date of the most recent appointment: more than 60 days ago
    ''' gives clClass_11, 60 days or less (or a future date) gives clClass_10, and no appointments
    ''' at all gives clClass_12. Returns Nothing if the query throws.
    ''' </summary>
    Public Function RestituisciStatoCliente() As String
        Dim Stato0 As String = My.Resources.clClass_10
        Dim Stato1 As String = My.Resources.clClass_11
        Dim Stato2 As String = My.Resources.clClass_12

        Dim result As String = Nothing
        Dim Convalidate As New dbInterface.dbInterface
        Dim Qry As String = "SELECT Appuntamento.* FROM Appuntamento WHERE Cliente =@Cliente ORDER BY Data DESC"
        Dim cmdSel As New SqlCeCommand(Qry, New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@Cliente", Me.ID)
        Dim ClientiDt As DataTable
        Try
            ClientiDt = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)
            For Each row As DataRow In ClientiDt.Rows
                Dim datapPrenotazione As Date = Convert.ToDateTime(row("Data"))
                ' Only the first row of the descending order is examined thanks to Exit For.
                ' Example: latest appointment 75 days ago gives 75 > 60, so clClass_11; exactly 60
                ' days ago stays clClass_10.
                If DateDiff(DateInterval.Day, datapPrenotazione.Date, Today.Date) > 60 Then
                    result = Stato1
                Else
                    result = Stato0
                End If
                Exit For

            Next
            If ClientiDt.Rows.Count = 0 Then
                result = Stato2
            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try

        Return result


    End Function

    ''' <summary>
    ''' Lists clients with an appointment tomorrow in the logged-in centre. Only the date part of
    ''' each appointment is compared, and a client with several appointments that day appears once
    ''' per appointment.
    ''' </summary>
    Public Function RestituisciMailReminderAppuntamenti() As DataTable

        Dim result As New DataTable
        Dim cmdSel As New SqlCeCommand("SELECT Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, Cliente.Email, Cliente.Nome FROM Cliente INNER JOIN Appuntamento ON Appuntamento.Cliente=Cliente.ID WHERE CONVERT(date, @dataapp) = Convert(date,Appuntamento.Data) AND Appuntamento.Centro = @Centro", New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
        ' Tomorrow is computed on the client machine's clock and passed in, while the appointment
        ' dates are converted on the database side.
        cmdSel.Parameters.AddWithValue("@dataapp", DateAdd(DateInterval.Day, 1, Today))
        Dim Sqlsda As New SqlCeDataAdapter(cmdSel)

        Try
            Dim Convalidate As New dbInterface.dbInterface
            result = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)

        Catch ex As Exception
            Stack.CatchError(ex, cmdSel, "")
        Finally

        End Try
        Return result

    End Function

    ''' <summary>
    ''' Display name, e-mail and first name of every non-deleted client of the logged-in centre, for
    ''' mailing lists.
    ''' </summary>
    Public Function RestituisciDTEmail() As DataTable

        Dim result As New DataTable
        Dim cmdSel As New SqlCeCommand("SELECT Nome + ' ' + Cognome AS Cliente, Email, Nome FROM Cliente WHERE Centro=@Centro AND DEL='False'", New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
        Try
            Dim Convalidate As New dbInterface.dbInterface
            result = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)


        Catch ex As Exception
            Stack.CatchError(ex, cmdSel, "")
        Finally

        End Try
        Return result

    End Function

    ''' <summary>
    ''' Every column of non-deleted clients of the logged-in centre, including pic, sorted by
    ''' surname then name.
    ''' </summary>
    Public Function RestituisciDT() As DataTable

        Dim result As New DataTable
        Dim cmdSel As New SqlCeCommand("SELECT Cliente.* FROM Cliente WHERE Centro=@Centro AND DEL='False' ORDER BY Cognome, Nome", New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
        Try
            Dim Convalidate As New dbInterface.dbInterface
            result = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)


        Catch ex As Exception
            Stack.CatchError(ex, cmdSel, "")
        Finally

        End Try
        Return result


    End Function

    ''' <summary>
    ''' Returns clients of the logged-in centre including logically deleted ones, with two computed
    ''' columns: Cliente (display name) and Eta (age). NumClienteExist and Exist use this table as
    ''' their cache and filter DEL themselves. _origin is not used in the body.
    ''' </summary>
    Public Function RestituisciDTconEliminati(Optional ByVal _origin As String = "main") As DataTable
        Dim result As New DataTable
        ' Eta divides the day count by 365.25 to absorb leap years and floors it. Example: 9000
        ' days / 365.25 = 24.64, so Eta is 24.
        Dim cmdSel As New SqlCeCommand("SELECT [ID]
      ,[Nome]
      ,[Cognome]
      ,[DataNascita]
      ,[Sesso]
      ,[CF]
      ,[Telefono]
      ,[Telefono2]
      ,[Indirizzo]
      ,[Provincia]
      ,[CAP]
      ,[Email]
      ,[Professione]
      ,[Allergie]
      ,[Città]
      ,[LuogoNascita]
      ,[RagioneSociale]
      ,[Centro]
      ,[PIVA]
      ,[DEL]
      ,[Punti]
      ,[InvioDefault]
      ,[DataInserimento]
      ,[Premio]
      ,[IDAnagrafica]
      ,[tipocapello]
      ,[spesscapello]
      ,[altrotipcap]
      ,[altrospesscap]
      ,[sconto]
      ,[idCampagna]
      ,[scontoType]
      ,[semaforo]
      ,[ultimoAzzPunti]
      ,[barcode]
      ,[altezza]
      ,[comeConosciuto]
      ,[fumatrice]
      ,[operazioniRecenti]
      ,[farmaci]
      ,[disturbiGenerali]
      ,[sport]
      ,[gravidanza]
      ,[menopausa]
      ,[cicloIrr]
      ,[anticoncezionali]
      ,[fototipo]
      ,[pelle_grassa]
      ,[pelle_secca]
      ,[pelle_lipidica]
      ,[pelle_impura]
      ,[pelle_sensibile]
      ,[pelle_acneica]
      ,[inesViso]
      ,[inesCorpo]
      ,[pianoAlim]
      ,[assDren]
      ,[assInt]
      ,[noteAlim]
      ,[pianoAlim_daQuando]
      ,[diuresi]
      ,[patologie]
      ,[lampade]
      ,[tipoAlim]
      ,[diuresi_lacqua]
      ,[pelle_mista]
      ,[pelle_couperose]
      ,[pelle_rugosa]
      ,[pelle_discromia]
      ,[pelle_asfittica]
      ,[celluliteBit]
      ,[celluliteStr]
      ,[assDrenStr]
      ,[assIntStr]
      ,[intestino]
      ,[cremaCorpoBit]
      ,[cremaVisoBit]
      ,[cremaCorpoStr]
      ,[cremaVisoStr]
      ,[esteticaAvanzata]
      ,[adipe]
      ,[relax_cutaneo]
      ,[teleangectasia]
      ,[color]
      ,[gdpr_filename]
      ,[idColore]
      ,[idSfumatura]
      ,[storicoColori]
      ,[idSfumaturaOld]
      ,[idColoreOld]
      ,[artrosi]
      ,[placche]
      ,[malattie]
      ,[vaccinatocovid]
      ,[placcheText]
      ,[malattieText]
      ,[mesiGravidanza]
      ,[civico]
      ,[provinciaNascita]
      ,[gdpr_jpg]
      ,[straniero]
      ,[Note], 
Cognome + ' ' + Nome AS Cliente, FLOOR(DATEDIFF(DAY, DataNascita, GETDATE()) / 365.25) AS Eta FROM Cliente WHERE Centro=@Centro ORDER BY Cognome, Nome", New SqlCeConnection(Conn.ConnectionString))
        ' With both the premium module and the setting on, the query switches to Cliente.* (which
        ' includes pic), the display name becomes "Nome Cognome" and sorting is by name first.
        If ModuloAccesso.LockPremium.moduloInvertiClienteCombo = True AndAlso ModuloImpostazioni._invertiComboClienteSetting = True Then
            cmdSel.CommandText = "SELECT Cliente.*, Nome + ' ' + Cognome AS Cliente, FLOOR(DATEDIFF(DAY, DataNascita, GETDATE()) / 365.25) AS Eta FROM Cliente WHERE Centro=@Centro ORDER BY Nome, Cognome"
        End If
        cmdSel.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
        Try
            Dim Convalidate As New dbInterface.dbInterface
            result = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)


        Catch ex As Exception
            Stack.CatchError(ex, cmdSel, "")
        Finally

        End Try
        Return result


    End Function

    ''' <summary>
    ''' The narrow column set for the client management grid, non-deleted clients of the logged-in
    ''' centre in surname order.
    ''' </summary>
    Public Function RestituisciDTGestioneClienti() As DataTable

        Dim result As New DataTable
        Dim cmdSel As New SqlCeCommand("SELECT  Cognome, Nome, DataNascita, Telefono, Telefono2, ID, Centro, Sesso, sconto, scontoType FROM Cliente WHERE Centro = @C AND DEL = 'False' ORDER BY Cognome ASC, Nome ASC", New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@C", UtenteLoggato.CodiceCentro)
        Try
            Dim Convalidate As New dbInterface.dbInterface
            result = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)

        Catch ex As Exception
            Stack.CatchError(ex, cmdSel, "")
        Finally

        End Try
        Return result

    End Function
    ''' <summary>
    ''' The contact and address columns for printing, same filter and order as
    ''' RestituisciDTGestioneClienti.
    ''' </summary>
    Public Function RestituisciDTGestioneClientiPerStampa() As DataTable

        Dim result As New DataTable
        Dim cmdSel As New SqlCeCommand("SELECT  Cognome, Nome, DataNascita, LuogoNascita, Email, Telefono, Telefono2, Città, Indirizzo, Provincia, CAP FROM Cliente WHERE Centro = @C AND DEL = 'False' ORDER BY Cognome ASC, Nome ASC", New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@C", UtenteLoggato.CodiceCentro)
        Try
            Dim Convalidate As New dbInterface.dbInterface
            result = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)

        Catch ex As Exception
            Stack.CatchError(ex, cmdSel, "")
        Finally

        End Try
        Return result

    End Function


    ''' <summary>
    ''' Stores an attached file for a client in ArchivioFile; the confirmation box appears only when
    ''' ReturnMessage is True and the insert did not throw.
    ''' </summary>
    Public Sub LoadFileToDB(ByVal FileByte() As Byte, ByVal Data As Date, ByVal Cliente As Integer, ByVal Descrizione As String, ByVal NomeFile As String, Optional ByVal ReturnMessage As Boolean = True)
        Dim cmdins As New SqlCeCommand("INSERT INTO ArchivioFile(ByteFile,Data,ID_Cliente,Descrizione,NomeFile) VALUES (@FileToLoad,@Data,@Cliente,@Descrizione,@NomeFile)", New SqlCeConnection(Conn.ConnectionString))

        With cmdins.Parameters
            .AddWithValue("@FileToLoad", FileByte)
            .AddWithValue("@Data", Data)
            .AddWithValue("@Cliente", Cliente)
            .AddWithValue("@Descrizione", Descrizione)
            .AddWithValue("@NomeFile", NomeFile)
        End With

        Try

            Dim ins As New dbInterface.dbInterface
            ins.ConvertSqlCeToInterface(cmdins)
            If ReturnMessage = True Then
                funzioni_pubbliche.MsgBox("Operazione terminata con successo!", 64)
            End If


        Catch ex As Exception
            Stack.CatchError(ex, cmdins, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Removes one archived file by its own ID (not the client ID).
    ''' </summary>
    Public Sub DeleteFileFromDB(ByVal IDFile As Integer, Optional ByVal ReturnMessage As Boolean = True)
        Dim cmdins As New SqlCeCommand("DELETE FROM ArchivioFile WHERE ID=@ID", New SqlCeConnection(Conn.ConnectionString))

        With cmdins.Parameters
            .AddWithValue("@ID", IDFile)
        End With

        Try

            Dim ins As New dbInterface.dbInterface
            ins.ConvertSqlCeToInterface(cmdins)
            If ReturnMessage = True Then
                funzioni_pubbliche.MsgBox("Operazione terminata con successo!", 64)
            End If


        Catch ex As Exception
            Stack.CatchError(ex, cmdins, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the bytes and all descriptive fields of an existing archived file; the row to
    ''' change is chosen by ID, so the client link can be moved as well.
    ''' </summary>
    Public Sub UpdateFileToDB(ByVal FileByte() As Byte, ByVal Data As Date, ByVal Cliente As Integer, ByVal Descrizione As String, ByVal NomeFile As String, ByVal ID As Integer, Optional ByVal ReturnMessage As Boolean = True)
        Dim cmdins As New SqlCeCommand("UPDATE ArchivioFile SET ByteFile= @FileToLoad,Data = @Data,ID_Cliente = @Cliente, Descrizione=@Descrizione, NomeFile=@NomeFile WHERE ID=@ID", New SqlCeConnection(Conn.ConnectionString))

        With cmdins.Parameters
            .AddWithValue("@FileToLoad", FileByte)
            .AddWithValue("@Data", Data)
            .AddWithValue("@Cliente", Cliente)
            .AddWithValue("@Descrizione", Descrizione)
            .AddWithValue("@NomeFile", NomeFile)
            .AddWithValue("@ID", ID)
        End With

        Try

            Dim ins As New dbInterface.dbInterface
            ins.ConvertSqlCeToInterface(cmdins)
            If ReturnMessage = True Then
                funzioni_pubbliche.MsgBox("Operazione terminata con successo!", 64)
            End If


        Catch ex As Exception
            Stack.CatchError(ex, cmdins, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Lists a client's archived files without the ByteFile column, so listing stays light;
    ''' OpenFile fetches the bytes of one entry on demand.
    ''' </summary>
    Public Function ReturnFileDt(ByVal ID As Integer) As DataTable
        Dim cmdSel As New SqlCeCommand("SELECT ID,Data,ID_Cliente,Descrizione,NomeFile FROM ArchivioFile WHERE ID_Cliente = @ID", New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@ID", ID)
        Dim Dt As New DataTable()
        Dim Sqlsda As New SqlCeDataAdapter(cmdSel)
        Try
            Dim Convalidate As New dbInterface.dbInterface
            Dt = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)


        Catch ex As Exception
            Stack.CatchError(ex, cmdSel, "")
        Finally

        End Try
        Return Dt
    End Function

    ''' <summary>
    ''' Returns the stored bytes of one archived file, or Nothing when no row has that ID or the
    ''' query fails.
    ''' </summary>
    Public Function OpenFile(ByVal ID As Integer) As Byte()
        Dim Convalidate As New dbInterface.dbInterface
        Dim result As Byte() = Nothing
        Dim Qry As String = "SELECT ByteFile FROM ArchivioFile WHERE ID=@ID"

        Dim cmdSel As New SqlCeCommand(Qry, New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@ID", ID)
        Try
            Dim ArchivioDt As DataTable = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)
            If ArchivioDt.Rows.Count > 0 Then
                result = ArchivioDt.Rows(0).Item(0)
            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Sets only the semaforo column for the given client.
    ''' </summary>
    Public Sub setSemaforo(ByVal stato As Integer, ByVal _id As Integer)
        Dim qryUpdateAna As String = "UPDATE Cliente SET semaforo=@s WHERE ID=@id"
        Dim cmupdate As New SqlCeCommand(qryUpdateAna, New SqlCeConnection(Conn.ConnectionString))
        Try
            cmupdate.Parameters.AddWithValue("@id", _id)
            cmupdate.Parameters.AddWithValue("@s", stato)
            Dim accinterface As New dbInterface.dbInterface()
            accinterface.ConvertSqlCeToInterface(cmupdate)
        Catch ex As Exception
            Stack.CatchError(ex, cmupdate, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites only Telefono for the given client; Telefono2 is untouched.
    ''' </summary>
    Public Sub SetnTel(ByVal nTel As String, ByVal _id As Integer)
        Dim qryUpdateAna As String = "UPDATE Cliente SET Telefono=@t WHERE ID=@id"
        Dim cmupdate As New SqlCeCommand(qryUpdateAna, New SqlCeConnection(Conn.ConnectionString))
        Try
            cmupdate.Parameters.AddWithValue("@id", _id)
            cmupdate.Parameters.AddWithValue("@t", nTel)
            Dim accinterface As New dbInterface.dbInterface()
            accinterface.ConvertSqlCeToInterface(cmupdate)
        Catch ex As Exception
            Stack.CatchError(ex, cmupdate, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Writes the fixed discount and its type together, the two columns modcliente leaves alone.
    ''' </summary>
    Public Sub setScontoCl(ByVal sconto As Integer, ByVal scontotype As Integer, ByVal _id As Integer)
        Dim qryUpdateAna As String = "UPDATE Cliente SET sconto=@t, scontoType=@s WHERE ID=@id"
        Dim cmupdate As New SqlCeCommand(qryUpdateAna, New SqlCeConnection(Conn.ConnectionString))
        Try
            cmupdate.Parameters.AddWithValue("@id", _id)
            cmupdate.Parameters.AddWithValue("@t", sconto)
            cmupdate.Parameters.AddWithValue("@s", scontotype)

            Dim accinterface As New dbInterface.dbInterface()
            accinterface.ConvertSqlCeToInterface(cmupdate)
        Catch ex As Exception
            Stack.CatchError(ex, cmupdate, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns the weight from the client's most recent Dimagrimento row, or 0 when there is none.
    ''' If an exception is caught, the function reaches its end without Return, which in VB yields 0
    ''' as well.
    ''' </summary>
    Public Function ReturnPeso(ByVal _idcl As Integer) As Decimal
        Try
            Dim command As New SqlCeCommand("select peso, data from Dimagrimento where idCliente=@idcl order by data DESC", New SqlCeConnection(Conn.ConnectionString))
            command.Parameters.AddWithValue("@idcl", _idcl)
            Dim sql As New SQLQuery
            Dim Dt As DataTable = sql.RestituisciDataTable(command)
            If Dt.Rows.Count > 0 Then
                Return CDec(Dt.Rows(0)("peso"))
            Else
                Return 0
            End If
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Function
    ''' <summary>
    ''' Records a referral row with Premio 'False' for the logged-in centre. In the
    ''' ReturnDTPortaUnAmico queries, idCliente (idCl) is shown as Presentatore and idClientePre
    ''' (idClPre) as Presentato.
    ''' </summary>
    Public Sub AddPortaUnAmico(ByVal idCliente As Integer, ByVal idClientePre As Integer)
        Dim qry As String = "INSERT INTO PortaAmico (idCl, idClPre, Premio, centro) VALUES (@idcl,@idclpre,'False',@centro)"
        Dim Command As New SqlCeCommand(qry, New SqlCeConnection(Conn.ConnectionString))

        Command.Parameters.AddWithValue("@idcl", idCliente)
        Command.Parameters.AddWithValue("@idclpre", idClientePre)
        Command.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

        Try

            Dim ins As New dbInterface.dbInterface
            ins.ConvertSqlCeToInterface(Command)

        Catch ex As Exception
            Stack.CatchError(ex, Command, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Sets the Premio flag of one referral row, addressed by the referral's own ID.
    ''' </summary>
    Public Sub SwitchPremio(ByVal id As Integer, ByVal value As Boolean)
        Dim qry As String = "UPDATE PortaAmico SET Premio=@value WHERE ID=@id"
        Dim Command As New SqlCeCommand(qry, New SqlCeConnection(Conn.ConnectionString))

        Command.Parameters.AddWithValue("@value", value)
        Command.Parameters.AddWithValue("@id", id)


        Try

            Dim ins As New dbInterface.dbInterface
            ins.ConvertSqlCeToInterface(Command)

        Catch ex As Exception
            Stack.CatchError(ex, Command, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Lists referrals with presenter and presented names plus two constant 0 columns, Incassato
    ''' and Valore_Incassato. The WHERE clause is assembled from the optional filters; the base
    ''' query ends with a space so appended text stays separated.
    ''' </summary>
    Public Function ReturnDTPortaUnAmico(Optional ByVal idPortatore As String = "", Optional ByVal SenzaPremio As String = "False")
        Dim result As New DataTable
        Dim cmdSel As New SqlCeCommand("SELECT Cliente_1.Nome + ' ' + Cliente_1.Cognome AS Presentatore, Cliente.Nome + ' ' + Cliente.Cognome AS Presentato, PortaAmico.*, 0 AS Incassato, 0 AS Valore_Incassato FROM PortaAmico INNER JOIN Cliente ON Cliente.ID = PortaAmico.idClPre INNER JOIN Cliente AS Cliente_1 ON Cliente_1.ID = PortaAmico.idCl ", New SqlCeConnection(Conn.ConnectionString))

        ' "" and "0" both mean "any presenter". The value is bound as a string parameter.
        If idPortatore <> "" And idPortatore <> "0" Then
            cmdSel.CommandText &= "WHERE idCl = @idPortatore"
            cmdSel.Parameters.AddWithValue("@idPortatore", idPortatore)
        End If


        ' A WHERE exists only if the presenter filter was added. Traces: with no filters the tail
        ' is "WHERE PortaAmico.centro = @centro"; with presenter "12" it is "WHERE idCl =
        ' @idPortatore AND PortaAmico.centro = @centro".
        If Not cmdSel.CommandText.Contains("WHERE") Then
            cmdSel.CommandText &= "WHERE "
        Else
            cmdSel.CommandText &= " AND "
        End If

        cmdSel.CommandText &= "PortaAmico.centro = @centro"
        cmdSel.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

        ' Under Option Compare Text "true" also matches. Since the centre clause always added a
        ' WHERE, this branch always appends " AND ".
        If SenzaPremio = "True" Then
            If Not cmdSel.CommandText.Contains("WHERE") Then
                cmdSel.CommandText &= "WHERE "
            Else
                cmdSel.CommandText &= " AND "
            End If
            cmdSel.CommandText &= "PortaAmico.Premio = 'False'"
        End If

        Try
            Dim Convalidate As New dbInterface.dbInterface
            result = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)

        Catch ex As Exception
            Stack.CatchError(ex, cmdSel, "")
        Finally

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Lists referrals where both clients belong to the logged-in centre, optionally only those for
    ''' one presented client (idClPre) and only those without a prize.
    ''' </summary>
    Public Function ReturnDTPortaUnAmicoConIDPortato(Optional ByVal idPortato As String = "", Optional ByVal SenzaPremio As String = "False")
        Dim result As New DataTable
        Dim cmdSel As New SqlCeCommand("SELECT Cliente_1.Nome + ' ' + Cliente_1.Cognome AS Presentatore, Cliente.Nome + ' ' + Cliente.Cognome AS Presentato, PortaAmico.*, 0 AS Incassato, 0 AS Valore_Incassato FROM PortaAmico INNER JOIN Cliente ON Cliente.ID = PortaAmico.idClPre INNER JOIN Cliente AS Cliente_1 ON Cliente_1.ID = PortaAmico.idCl WHERE Cliente.Centro=@centro1 and Cliente_1.Centro=@centro2 ", New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@centro1", UtenteLoggato.CodiceCentro)
        cmdSel.Parameters.AddWithValue("@centro2", UtenteLoggato.CodiceCentro)

        ' As in ReturnDTPortaUnAmico, "" and "0" mean no filter.
        If idPortato <> "" And idPortato <> "0" Then
            cmdSel.CommandText &= " AND idClPre = @idPortato"
            cmdSel.Parameters.AddWithValue("@idPortato", idPortato)
        End If

        ' The base query already contains WHERE, so this always appends " AND PortaAmico.Premio =
        ' 'False'".
        If SenzaPremio = "True" Then
            If Not cmdSel.CommandText.Contains("WHERE") Then
                cmdSel.CommandText &= "WHERE "
            Else
                cmdSel.CommandText &= " AND "
            End If
            cmdSel.CommandText &= "PortaAmico.Premio = 'False'"
        End If

        Try
            Dim Convalidate As New dbInterface.dbInterface
            result = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)

        Catch ex As Exception
            Stack.CatchError(ex, cmdSel, "")
        Finally

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Redenrizione punti cliente
    ''' </summary>
    Public Sub EditPuntiCliente(ByVal npunti As Decimal, ByVal _id As Integer)
        ' Sets Punti to npunti as an absolute value, not an increment; callers compute the new
        ' balance themselves.
        Dim qryUpdateAna As String = "UPDATE Cliente SET Punti=@Punti WHERE ID=@id"
        Dim cmupdate As New SqlCeCommand(qryUpdateAna, New SqlCeConnection(Conn.ConnectionString))
        Try
            cmupdate.Parameters.AddWithValue("@id", _id)
            cmupdate.Parameters.AddWithValue("@Punti", npunti)

            Dim accinterface As New dbInterface.dbInterface()
            accinterface.ConvertSqlCeToInterface(cmupdate)
        Catch ex As Exception
            Stack.CatchError(ex, cmupdate, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Sets points, the Premio flag and today's date as the last points reset in one statement.
    ''' </summary>
    Public Sub AssegnaPremio(ByVal npunti As Decimal, ByVal _premio As Boolean, ByVal _id As Integer)
        Dim qryUpdateAna As String = "UPDATE Cliente SET Punti=@Punti, Premio=@pre, ultimoAzzPunti=@d1 WHERE ID=@id"
        Dim cmupdate As New SqlCeCommand(qryUpdateAna, New SqlCeConnection(Conn.ConnectionString))
        Try
            cmupdate.Parameters.AddWithValue("@d1", Today.Date)
            cmupdate.Parameters.AddWithValue("@id", _id)
            cmupdate.Parameters.AddWithValue("@Punti", npunti)
            cmupdate.Parameters.AddWithValue("@pre", _premio)
            Dim accres As New dbInterface.dbInterface()
            accres.ConvertSqlCeToInterface(cmupdate)
        Catch ex As Exception
            Stack.CatchError(ex, cmupdate, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Resets points to 0 and stamps today's date for every client of the logged-in centre, with no
    ''' DEL filter, so logically deleted clients are reset too.
    ''' </summary>
    Public Sub AzzeraPuntiTuttiClienti()
        Dim qryUpdateAna As String = "UPDATE Cliente SET Punti='0', ultimoAzzPunti=@d1 where Centro=@centro "

        Dim cmupdate As New SqlCeCommand(qryUpdateAna, New SqlCeConnection(Conn.ConnectionString))
        Try
            cmupdate.Parameters.AddWithValue("@d1", Today.Date)
            cmupdate.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

            Dim accres As New dbInterface.dbInterface()
            accres.ConvertSqlCeToInterface(cmupdate)
        Catch ex As Exception
            Stack.CatchError(ex, cmupdate, "")
        Finally
            dtPublic._dtClientiPublic = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Points list of non-deleted clients of the logged-in centre, with points floored. _filtro is
    ''' pasted as raw SQL between the WHERE conditions and ORDER BY, so it must be empty or start
    ''' with a connector, for example " AND Premio='False'". The return type is Object.
    ''' </summary>
    Public Function ReturnDTPunti(Optional ByVal _filtro As String = "")
        Dim result As Object = New DataTable
        Dim cmdSel As New SqlCeCommand("SELECT Cliente.Nome + ' ' + Cliente.Cognome AS Cliente, FLOOR(Cliente.Punti) AS Punti, Cliente.Premio, Cliente.ID FROM Cliente WHERE DEL ='False' and Centro=@centro " & _filtro & " ORDER BY Cliente.Cognome ASC, Cliente.Nome ASC", New SqlCeConnection(Conn.ConnectionString))
        cmdSel.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)
        Try
            Dim Convalidate As New dbInterface.dbInterface
            result = Convalidate.ConvertSqlCeToInterfaceDataTable(cmdSel)
        Catch ex As Exception
            Stack.CatchError(ex, cmdSel, "")
        Finally

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns "Cognome Nome " for each non-deleted cached client with exactly this phone number,
    ''' concatenated, or "" when none. Passing the id of the client being edited skips that client's
    ''' own row. Example: rows with IDs 5 and 8 share the number and id = 5, so only the second
    ''' client's name comes back.
    ''' </summary>
    Public Function NumClienteExist(ByVal telefono As String, Optional ByVal id As Integer = 0) As String
        Dim result As String = ""
        ' Lazily builds the shared cache from RestituisciDTconEliminati; the writing methods reset
        ' it to Nothing, so the first lookup after any save reloads it.
        If IsNothing(dtPublic._dtClientiPublic) Then
            Dim c As New Cliente
            c.Centro = ModuloAccesso.CentroUtente
            dtPublic._dtClientiPublic = c.RestituisciDTconEliminati
        End If
        Dim drArr As DataRow()
        ' Deleted clients are in the cache but excluded here by DEL. The phone number goes into
        ' the filter expression unescaped, unlike the names in Exist.
        drArr = dtPublic._dtClientiPublic.Select("Telefono='" & telefono & "' AND DEL='False'")
        If drArr.Length > 0 Then
            For Each dr As DataRow In drArr
                If id > 0 Then
                    If dr.Item("ID") = id Then
                        Continue For
                    End If
                End If
                result &= dr.Item("Cognome") & " " & dr.Item("Nome") & " "
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' True when a non-deleted cached client has the same phone number, name and surname as this
    ''' instance. It uses the same lazily rebuilt cache as NumClienteExist.
    ''' </summary>
    Public Function Exist() As Boolean
        If IsNothing(dtPublic._dtClientiPublic) Then
            Dim c As New Cliente
            c.Centro = ModuloAccesso.CentroUtente
            dtPublic._dtClientiPublic = c.RestituisciDTconEliminati
        End If
        Dim drArr As DataRow()
        ' Apostrophes in the names are doubled so names like O'Neil do not break the DataTable
        ' filter expression.
        drArr = dtPublic._dtClientiPublic.Select("Telefono='" & Me.Telefono & "' AND Nome='" & Me.Nome.Replace("'", "''") & "' AND Cognome='" & Me.Cognome.Replace("'", "''") & "' AND DEL='False'")
        If drArr.Length > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Rewrites only Nome, Cognome and Telefono of the given client from the properties, using the
    ''' same parameter names as modcliente, without a confirmation message.
    ''' </summary>
    Public Sub modclienteForCrypt(ByVal id As Integer)

        Dim qry As String = "UPDATE Cliente SET Nome = @Param1, Cognome =@Param2,Telefono = @Param6 WHERE ID=@Param16"

        Dim cmup As New SqlCeCommand(qry, New SqlCeConnection(Conn.ConnectionString))

        Try
            Dim param1 As New SqlCeParameter
            With param1
                .ParameterName = "@Param1"
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .Value = Me.Nome
            End With
            cmup.Parameters.Add(param1)

            Dim param2 As New SqlCeParameter
            With param2
                .ParameterName = "@Param2"
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .Value = Me.Cognome
            End With
            cmup.Parameters.Add(param2)

            Dim param6 As New SqlCeParameter
            With param6
                .ParameterName = "@Param6"
                .DbType = DbType.String
                .Direction = ParameterDirection.Input
                .Value = Me.Telefono
            End With
            cmup.Parameters.Add(param6)

            Dim param16 As New SqlCeParameter
            With param16
                .ParameterName = "@Param16"
                .DbType = DbType.Int64
                .Direction = ParameterDirection.Input
                .Value = id
            End With
            cmup.Parameters.Add(param16)

            Dim upd As New dbInterface.dbInterface
            upd.ConvertSqlCeToInterface(cmup)

        Catch ex As Exception
            Stack.CatchError(ex, cmup, "")
        End Try
        dtPublic._dtClientiPublic = Nothing
    End Sub

    ''' <summary>
    ''' Stores the GDPR document bytes and file name for a client through SQLQuery.EseguiNonQuery.
    ''' No message is shown and the client cache is not reset.
    ''' </summary>
    Public Sub scriviFileGDPR(ByVal _id As Integer, ByVal _file As Byte(), ByVal _filename As String)
        Dim cm As New SqlCeCommand("update Cliente set gdpr_file=@file, gdpr_filename=@filename where id=@id", New SqlCeConnection(Conn.ConnectionString))
        With cm.Parameters
            .AddWithValue("@id", _id)
            .AddWithValue("@file", _file)
            .AddWithValue("@filename", _filename)
        End With
        Dim sql As New SQLQuery
        sql.EseguiNonQuery(cm)
    End Sub

    ''' <summary>
    ''' Clears the stored GDPR document: the bytes become NULL and the name an empty string.
    ''' openFileGDPR then reports the file as not uploaded.
    ''' </summary>
    Public Shared Sub deleteGDPRFile(ByVal _idCl As Integer)
        Dim cm As New SqlCeCommand("update Cliente set gdpr_file = NULL, gdpr_filename = '' where id=@id", New SqlCeConnection(Conn.ConnectionString))
        With cm.Parameters
            .AddWithValue("@id", _idCl)
        End With
        Dim sql As New SQLQuery
        sql.EseguiNonQuery(cm)
    End Sub
    ''' <summary>
    ''' Opens a client's stored GDPR document. The id must match an existing row, because Rows(0) is
    ''' read directly. A NULL document only shows a message.
    ''' </summary>
    Public Sub openFileGDPR(ByVal _id As Integer)
        Dim cm As New SqlCeCommand("select gdpr_file, gdpr_filename from Cliente where id=@id", New SqlCeConnection(Conn.ConnectionString))
        With cm.Parameters
            .AddWithValue("@id", _id)
        End With
        Dim sql As New SQLQuery
        Dim Dt As DataTable = sql.RestituisciDataTable(cm)
        If IsDBNull(Dt.Rows(0).Item("gdpr_file")) Then
            funzioni_pubbliche.MsgBox("Il file non è stato ancora caricato", MsgBoxStyle.Exclamation)
        Else
            ' GetTempFileName creates a temp file and returns its name; appending ".pdf" gives a
            ' new path next to it, and that path is what the bytes are written to and opened from.
            Dim F1 As String = IO.Path.GetTempFileName & ".pdf"
            CaricamentoFile.OpenFileFromByte(Dt.Rows(0).Item(0), F1, True)
        End If
    End Sub

    ''' <summary>
    ''' Returns the stored GDPR bytes for the client; like openFileGDPR it reads Rows(0) directly,
    ''' so the id must exist.
    ''' </summary>
    Public Shared Function returnGDPRByte(ByVal _id As Integer) As Byte()
        Dim cm As New SqlCeCommand("select gdpr_file, gdpr_filename from Cliente where id=@id", New SqlCeConnection(Conn.ConnectionString))
        With cm.Parameters
            .AddWithValue("@id", _id)
        End With
        Dim sql As New SQLQuery
        Dim Dt As DataTable = sql.RestituisciDataTable(cm)
        Return Dt.Rows(0).Item(0)
    End Function

End Class
