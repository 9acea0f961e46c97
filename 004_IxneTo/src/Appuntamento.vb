' Maps one row of the Appuntamento table to an object and holds most of the SQL Compact statements
' the program runs on that table: inserts, partial and full updates, single-column setters,
' deletes of a row and of the rows linked to it through idApp or idAppMacc, and many DataTable
' queries limited to the logged user's center. Most statements run through dbInterface and send
' failures to CatchError instead of throwing, so a failed query returns an empty DataTable. Most
' writes set the shared cache _dtAppPublic to Nothing, which forces the next reader to reload it.
' CaricaDati builds an instance from a row, and EliminaAppuntamentoEAcquistiCollegti combines
' loading, unlinking and deleting into one removal the user confirms.
Option Compare Text
#Region "Imports"
Option Explicit On

Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports Newtonsoft.Json
Imports IxneTo.dbInterface

#End Region

''' <summary>
''' One appointment. Sub-objects such as Cliente, Trattamento, Operatrice and Cabina are mostly used
''' through their ID when saved. The fuller data comes from shared cached tables when CaricaDati
''' runs.
''' </summary>
Public Class Appuntamento

#Region "Definizione Variabili di Classe"

    ''' <summary>
    ''' Primary key. Both constructors leave it at 0 unless a value is passed, because ID = Nothing
    ''' on an Integer gives 0. The inserts never write it, so a new row's key has to be read back
    ''' from the database.
    ''' </summary>
    Public Property ID As Integer

    ''' <summary>
    ''' Stored as given, time included, unlike Data, which the write methods save as Data.Date.
    ''' </summary>
    Public Property DataPrenotazione As Date 'Data ed Ora in cui sto prenotando l'appuntamento

    Public Property Cliente As Cliente ' Cliente al quale è associato l'appuntamento

    Public Property Trattamento As Trattamento 'Trattamento associato all'appuntamento

    ''' <summary>
    ''' The write methods store only the date part. The day queries compare CONVERT(DATETIME, Data)
    ''' for equality, so the value they compare against must be at midnight or no row matches.
    ''' </summary>
    Public Property Data As Date 'Data fissata per l'appuntamento

    ''' <summary>
    ''' Hour of the appointment. returnStartDateTime joins it with the minute from
    ''' Planner.BoolToMinInizio to build a DateTime. OrarioLavorativo checks it against the opening
    ''' hours.
    ''' </summary>
    Public Property Ora As Integer 'Orario fissato per l'appuntamento 

    ''' <summary>
    ''' Four flags that CaricaDati reads when they are not null. Several day queries sort them DESC
    ''' after Ora, so a row with Quarto1 set comes before one with only Quarto2 set in the same
    ''' hour. None of the inserts or updates here write these columns.
    ''' </summary>
    Public Property Quarto1 As Boolean

    Public Property Quarto2 As Boolean

    Public Property Quarto3 As Boolean

    Public Property Quarto4 As Boolean

    Public Property Note As String 'Eventuali Note Memorizzate per l'appuntamento

    ''' <summary>
    ''' Saved to and read from the Annullato column. Every Annullato='True'/'False' filter in the
    ''' queries below tests this flag.
    ''' </summary>
    Public Property NonPresentato As Boolean 'Specifica se l'appuntamento non è stato presentato

    ''' <summary>
    ''' CaricaDati reads it only when the column is not null. The inserts and updates here never
    ''' write it.
    ''' </summary>
    Public Property CampoWeb As String 'Questo Field Verrà usato per creare appuntamenti da inserimenti effettuati nel sito web

    ''' <summary>
    ''' The parameterless constructor replaces this empty default with LightGreen. CaricaDati parses
    ''' the Colore column text through ColorConverter. No write method here stores it.
    ''' </summary>
    Public Property Colore As Color = New Color 'Colore da associare all'appuntamento quando mostrato

    Public Property Operatrice As Utente 'Operatrice che esegue il Trattamento

    Public Property PresoDa As Utente 'Utente che prende l'appuntamento

    ''' <summary>
    ''' The inserts ignore this property and store UtenteLoggato.CodiceCentro. CaricaDati swaps it
    ''' for a new Centro that carries only the ID from the row.
    ''' </summary>
    Public Property Centro As Centro 'Codice Centro al quale appartiene l'appuntamento

    ''' <summary>
    ''' When true, the deletion path also deletes the linked Acq. Several queries select on
    ''' Provvisorio='True' or 'False'.
    ''' </summary>
    Public Property Provvisorio As Boolean 'Variabile che specifica se l'appuntamento provvisorio

    ''' <summary>
    ''' Key of the linked Acq row; 0 means none. AppuntamentiClienteRegalati selects ID_Acq = 0, and
    ''' the deletion path shows its warning only when this is above 0.
    ''' </summary>
    Public Property ID_Acq As Integer

    ''' <summary>
    ''' Only Cabina.ID is saved. The interval queries show a fixed placeholder name when the stored
    ''' value is 0.
    ''' </summary>
    Public Property Cabina As Cabina

    ''' <summary>
    ''' Stored in the idOpLog column by the insert, the updates and SetNote, and read back from it
    ''' by CaricaDati.
    ''' </summary>
    Public Property appPresoDa As Integer

    ''' <summary>
    ''' An empty string means no remote calendar entry. SetIDGoogle writes it, and the deletion path
    ''' calls GoogleAPI only when it is not empty.
    ''' </summary>
    Public Property googleId As String = ""

    ''' <summary>
    ''' First of twelve flags that ReturnAppMin turns into a start minute in 5-minute steps: Min1
    ''' gives "00", Min2 "05", up to Min12 "55". Queries sort them Min1 DESC to Min12 DESC after
    ''' Ora. A set flag sorts above a clear one, so within an hour the earliest minute comes first.
    ''' </summary>
    Public Property Min1 As Boolean = False

    Public Property Min2 As Boolean = False

    Public Property Min3 As Boolean = False

    Public Property Min4 As Boolean = False

    Public Property Min5 As Boolean = False

    Public Property Min6 As Boolean = False

    Public Property Min7 As Boolean = False

    Public Property Min8 As Boolean = False

    Public Property Min9 As Boolean = False

    Public Property Min10 As Boolean = False

    Public Property Min11 As Boolean = False

    Public Property Min12 As Boolean = False

    Public Property idPromo As Integer = 0

    Public Property idRegalato As Integer = 0

    ''' <summary>
    ''' InserisciAppuntamentoHide writes it as 'True' and HideApp sets it either way. Queries that
    ''' exclude hidden rows accept both 'False' and NULL.
    ''' </summary>
    Public Property hide As Boolean = False

    ''' <summary>
    ''' Key of the first appointment in a linked machine group.
    ''' EliminaAppuntamentiCollegatiMacchinario deletes by this column, and SetIDMaccSpecial writes
    ''' it. The default "0" means no group.
    ''' </summary>
    Public Property idAppMacc As String = "0"

    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0, so a fresh appointment carries idAnimale 0 into the
    ''' insert.
    ''' </summary>
    Public Property idAnimale As Integer = Nothing

#End Region

#Region "Costruttori"

    ''' <summary>
    ''' Creates new sub-objects so that CaricaDati and the write methods can read or assign their ID
    ''' without null checks. Data and DataPrenotazione start at today's date, Ora at 8.
    ''' </summary>
    Public Sub New()

        ID = Nothing

        DataPrenotazione = Today.Date

        Cliente = New Cliente

        Trattamento = New Trattamento

        Cabina = New Cabina

        Data = Today.Date

        Ora = 8

        Quarto1 = False
        Quarto2 = False
        Quarto3 = False
        Quarto4 = False

        Note = ""

        CampoWeb = ""

        NonPresentato = False

        Colore = Color.LightGreen

        Operatrice = New Utente

        PresoDa = New Utente

        Centro = New Centro

        Provvisorio = False

        ID_Acq = 0

    End Sub


    ''' <summary>
    ''' Sets only the arguments it is given. Quarto, Min, hide and the id fields keep their declared
    ''' defaults. Colore stays the empty New Color instead of LightGreen. CampoWeb stays Nothing
    ''' rather than "".
    ''' </summary>
    Public Sub New(ByVal dataprenotazione As Date, ByVal cliente As Cliente, ByVal trattamento As Trattamento, ByVal data As Date,
                   ByVal note As String, ByVal ora As Integer, ByVal Centro As Centro, ByVal operatrice As Utente, ByVal PresoDa As Utente, ByVal provvisorio As Boolean, IDAcq As Integer, ByVal _cabina As Cabina, Optional ByVal NonPresentato As Boolean = False, Optional ByVal ID As Integer = 0)

        Me.ID = ID

        Me.DataPrenotazione = dataprenotazione

        Me.Cliente = cliente

        Me.Trattamento = trattamento

        Me.Cabina = _cabina

        Me.Data = data

        Me.Ora = ora

        Me.Note = note

        Me.Operatrice = operatrice

        Me.PresoDa = PresoDa

        Me.Provvisorio = provvisorio

        Me.ID_Acq = IDAcq

        Me.NonPresentato = NonPresentato

        Me.Centro = Centro


    End Sub


#End Region

#Region "Comandi DB e Metodi che fanno operazioni, non interrogazioni"

    ''' <summary>
    ''' Inserts a new row from the current properties. Sub-objects supply only their ID, and Centro
    ''' comes from the logged user, not from Me.Centro. The method neither returns nor sets the new
    ''' ID and does not write idApp. The row becomes a group head (ID = idApp), which the head-only
    ''' queries expect, only through a later SetIDApp.
    ''' </summary>
    Public Sub InserisciAppuntamento(Optional ByVal _svuotaDtPublic As Boolean = True)
        Dim sq As New SqlCeCommand("INSERT INTO Appuntamento (DataPrenotazione, Cliente, Trattamento, Data, Ora, Note, Centro,Operatrice, Annullato, PresoDa, Provvisorio, ID_Acq,Cabina, min1,min2,min3,min4,min5,min6,min7,min8,min9,min10,min11,min12,idPromo,idRegalato,idAppMacc,idanimale,idOpLog, googleId) VALUES (@DataPrenotazione, @Cliente, @Trattamento, @Data, @Ora, @Note, @Centro,@Operatrice,@Annullato,@PresoDa, @Provvisorio, @ID_Acq,@cabina, @min1,@min2,@min3,@min4,@min5,@min6,@min7,@min8,@min9,@min10,@min11,@min12,@idPromo,@idRegalato,@idAppMacc,@idanimale,@idoplog, @googleId)", Conn)
        With sq.Parameters
            .AddWithValue("@DataPrenotazione", DataPrenotazione)
            .AddWithValue("@Cliente", Cliente.ID)
            .AddWithValue("@Trattamento", Trattamento.ID)
            .AddWithValue("@cabina", Cabina.ID)
            .AddWithValue("@Data", Data.Date)
            .AddWithValue("@Ora", Ora)
            .AddWithValue("@Note", Note)
            .AddWithValue("@Operatrice", Operatrice.ID)
            .AddWithValue("@PresoDa", PresoDa.ID)
            .AddWithValue("@Provvisorio", Provvisorio)
            .AddWithValue("@ID_Acq", ID_Acq)
            .AddWithValue("@Annullato", NonPresentato)
            .AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
            .AddWithValue("@googleId", googleId)
            .AddWithValue("@min1", Min1)
            .AddWithValue("@min2", Min2)
            .AddWithValue("@min3", Min3)
            .AddWithValue("@min4", Min4)
            .AddWithValue("@min5", Min5)
            .AddWithValue("@min6", Min6)
            .AddWithValue("@min7", Min7)
            .AddWithValue("@min8", Min8)
            .AddWithValue("@min9", Min9)
            .AddWithValue("@min10", Min10)
            .AddWithValue("@min11", Min11)
            .AddWithValue("@min12", Min12)
            .AddWithValue("@idPromo", idPromo)
            .AddWithValue("@idRegalato", idRegalato)
            .AddWithValue("@idAppMacc", idAppMacc)
            .AddWithValue("@idanimale", idAnimale)
            .AddWithValue("@idoplog", appPresoDa)
        End With
        ' dbInterface.ConvertSqlCeToInterface runs the command. A failure goes to CatchError with
        ' the command and is not thrown again, so the caller cannot tell that the insert failed.
        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            ' The Finally block clears the cache after a success or a failure. Callers that write
            ' many rows in a loop can pass False and clear it once at the end.
            If _svuotaDtPublic Then
                _dtAppPublic = Nothing
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Inserts a linked child row. Hide is fixed to 'True' in the SQL text, and idApp points to the
    ''' head appointment given as idApp. Unlike InserisciAppuntamento it does not write idRegalato,
    ''' idanimale or idOpLog.
    ''' </summary>
    Public Sub InserisciAppuntamentoHide(ByVal idApp As Integer, Optional ByVal _svuotaDtPublic As Boolean = True)
        Dim sq As New SqlCeCommand("INSERT INTO Appuntamento (DataPrenotazione, Cliente, Trattamento, Data, Ora, Note, Centro,Operatrice, Annullato, PresoDa, Provvisorio, ID_Acq,Cabina, min1,min2,min3,min4,min5,min6,min7,min8,min9,min10,min11,min12, Hide, idApp, idPromo, idAppMacc, googleId) VALUES (@DataPrenotazione, @Cliente, @Trattamento, @Data, @Ora, @Note, @Centro,@Operatrice,@Annullato,@PresoDa, @Provvisorio, @ID_Acq,@cabina, @min1,@min2,@min3,@min4,@min5,@min6,@min7,@min8,@min9,@min10,@min11,@min12,'True', @idApp, @idPromo, @idAppMacc, @googleId)", Conn)
        With sq.Parameters
            .AddWithValue("@DataPrenotazione", DataPrenotazione)
            .AddWithValue("@Cliente", Cliente.ID)
            .AddWithValue("@Trattamento", Trattamento.ID)
            .AddWithValue("@cabina", Cabina.ID)
            .AddWithValue("@Data", Data.Date)
            .AddWithValue("@Ora", Ora)
            .AddWithValue("@Note", Note)
            .AddWithValue("@Operatrice", Operatrice.ID)
            .AddWithValue("@PresoDa", PresoDa.ID)
            .AddWithValue("@Provvisorio", Provvisorio)
            .AddWithValue("@ID_Acq", ID_Acq)
            .AddWithValue("@Annullato", NonPresentato)
            .AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
            .AddWithValue("@idApp", idApp)
            .AddWithValue("@googleId", googleId)
            .AddWithValue("@min1", Min1)
            .AddWithValue("@min2", Min2)
            .AddWithValue("@min3", Min3)
            .AddWithValue("@min4", Min4)
            .AddWithValue("@min5", Min5)
            .AddWithValue("@min6", Min6)
            .AddWithValue("@min7", Min7)
            .AddWithValue("@min8", Min8)
            .AddWithValue("@min9", Min9)
            .AddWithValue("@min10", Min10)
            .AddWithValue("@min11", Min11)
            .AddWithValue("@min12", Min12)
            .AddWithValue("@idPromo", idPromo)
            .AddWithValue("@idAppMacc", idAppMacc)
        End With
        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            If _svuotaDtPublic Then
                _dtAppPublic = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Updates the main fields of row ID, whose value comes from the argument, not from Me.ID. It
    ''' leaves PresoDa, Centro, the Min flags, idanimale, googleId and idAppMacc unchanged. Use
    ''' ModificaAppuntamentoTot when the time slot flags or PresoDa change.
    ''' </summary>
    Public Sub ModificaAppuntamento(ByVal ID As Integer, Optional ByVal _svuotaDtPublic As Boolean = True)
        Dim sq As New SqlCeCommand("UPDATE Appuntamento SET DataPrenotazione = @DataPrenotazione, Cliente = @Cliente, Trattamento =@Trattamento, Data = @Data, Ora =@Ora, Note = @Note, Operatrice=@Operatrice, Annullato=@Annullato, Provvisorio=@Provvisorio, ID_Acq=@ID_Acq, Cabina=@cabina, idPromo=@idPromo, idRegalato=@idRegalato, idOpLog=@idoplog  WHERE ID = @ID", Conn)
        With sq.Parameters
            .AddWithValue("@DataPrenotazione", DataPrenotazione)
            .AddWithValue("@Cliente", Cliente.ID)
            .AddWithValue("@Trattamento", Trattamento.ID)
            .AddWithValue("@cabina", Cabina.ID)
            .AddWithValue("@Data", Data.Date)
            .AddWithValue("@Ora", Ora)
            .AddWithValue("@Note", Note)
            .AddWithValue("@Operatrice", Operatrice.ID)
            .AddWithValue("@Annullato", NonPresentato)
            .AddWithValue("@Provvisorio", Provvisorio)
            .AddWithValue("@ID_Acq", ID_Acq)
            .AddWithValue("@ID", ID)
            .AddWithValue("@idPromo", idPromo)
            .AddWithValue("@idRegalato", idRegalato)
            .AddWithValue("@idoplog", appPresoDa)
        End With
        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            If _svuotaDtPublic Then
                _dtAppPublic = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Full update. On top of ModificaAppuntamento it writes PresoDa, all twelve Min flags and
    ''' idanimale. It does not write idPromo or idRegalato, so those keep their stored values.
    ''' </summary>
    Public Sub ModificaAppuntamentoTot(ByVal ID As Integer, Optional ByVal _svuotaDtPublic As Boolean = True)
        Dim sq As New SqlCeCommand("UPDATE Appuntamento SET DataPrenotazione = @DataPrenotazione, Cliente = @Cliente, Trattamento =@Trattamento, Data = @Data, Ora =@Ora, Note = @Note, Operatrice=@Operatrice, Annullato=@Annullato, Provvisorio=@Provvisorio, ID_Acq=@ID_Acq, Cabina=@cabina, PresoDa=@PresoDa, min1=@min1, min2=@min2, min3=@min3, min4=@min4, min5=@min5, min6=@min6, min7=@min7, min8=@min8, min9=@min9, min10=@min10, min11=@min11, min12=@min12, idanimale=@animal, idOpLog=@idoplog WHERE ID = @ID", Conn)
        With sq.Parameters
            .AddWithValue("@DataPrenotazione", DataPrenotazione)
            .AddWithValue("@Cliente", Cliente.ID)
            .AddWithValue("@Trattamento", Trattamento.ID)
            .AddWithValue("@cabina", Cabina.ID)
            .AddWithValue("@Data", Data.Date)
            .AddWithValue("@Ora", Ora)
            .AddWithValue("@Note", Note)
            .AddWithValue("@Operatrice", Operatrice.ID)
            .AddWithValue("@PresoDa", PresoDa.ID)
            .AddWithValue("@Provvisorio", Provvisorio)
            .AddWithValue("@ID_Acq", ID_Acq)
            .AddWithValue("@Annullato", NonPresentato)
            .AddWithValue("@animal", idAnimale)
            .AddWithValue("@idoplog", appPresoDa)
            .AddWithValue("@min1", Min1)
            .AddWithValue("@min2", Min2)
            .AddWithValue("@min3", Min3)
            .AddWithValue("@min4", Min4)
            .AddWithValue("@min5", Min5)
            .AddWithValue("@min6", Min6)
            .AddWithValue("@min7", Min7)
            .AddWithValue("@min8", Min8)
            .AddWithValue("@min9", Min9)
            .AddWithValue("@min10", Min10)
            .AddWithValue("@min11", Min11)
            .AddWithValue("@min12", Min12)
            .AddWithValue("@ID", ID)
        End With
        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            If _svuotaDtPublic Then
                _dtAppPublic = Nothing
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Writes the same ID into both idApp and the key, which makes the row its own group head.
    ''' AppuntamentoCliente, AppuntamentoClienteDatoAcq and the noAppFigli filter select exactly
    ''' these rows. The command uses its own new connection built from Conn.ConnectionString.
    ''' </summary>
    Public Sub SetIDApp(ByVal ID As Integer, Optional ByVal _svuotaDtPublic As Boolean = True)

        Dim sq As New SqlCeCommand("UPDATE Appuntamento SET idApp=@idApp WHERE ID = @ID", New SqlCeConnection(Conn.ConnectionString))
        With sq.Parameters
            .AddWithValue("@IDApp", ID)
            .AddWithValue("@ID", ID)
        End With
        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            If _svuotaDtPublic Then
                _dtAppPublic = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Shared, so it can run without an instance. It always clears the cache, having no
    ''' _svuotaDtPublic flag.
    ''' </summary>
    Public Shared Sub SetIDGoogle(ByVal _idGoogle As String, ByVal _idApp As Integer)

        Dim sq As New SqlCeCommand("UPDATE Appuntamento SET googleId=@googleId WHERE ID = @ID", New SqlCeConnection(Conn.ConnectionString))
        With sq.Parameters
            .AddWithValue("@googleId", _idGoogle)
            .AddWithValue("@ID", _idApp)
        End With
        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            _dtAppPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Stores the group key in idAppMacc of row ID. The cache is cleared every time.
    ''' </summary>
    Public Sub SetIDMaccSpecial(ID As Integer, idappmacc As Integer)

        Dim sq As New SqlCeCommand("UPDATE Appuntamento SET idAppMacc=@idApp WHERE ID = @ID", New SqlCeConnection(Conn.ConnectionString))
        With sq.Parameters
            .AddWithValue("@IDApp", idappmacc)
            .AddWithValue("@ID", ID)
        End With
        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            _dtAppPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Writes note, cabin and operator from the arguments, but idanimale and idOpLog from this
    ''' instance. Load the instance first with CaricaDati, or those two columns are overwritten with
    ''' 0.
    ''' </summary>
    Public Sub SetNote(ByVal ID As Integer, ByVal note As String, ByVal Operatrice As Integer, ByVal Cab As Integer, Optional ByVal _svuotaDtPublic As Boolean = True)

        Dim sq As New SqlCeCommand("UPDATE Appuntamento SET Note=@note, Cabina=@cab, Operatrice=@op, idanimale=@animal, idOpLog=@idoplog WHERE ID = @ID", New SqlCeConnection(Conn.ConnectionString))
        With sq.Parameters
            .AddWithValue("@op", Operatrice)
            .AddWithValue("@cab", Cab)
            .AddWithValue("@note", note)
            .AddWithValue("@animal", idAnimale)
            .AddWithValue("@idoplog", appPresoDa)
            .AddWithValue("@ID", ID)
        End With
        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            If _svuotaDtPublic Then
                _dtAppPublic = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets the Hide flag of row ID to value on the shared Conn and clears the cache.
    ''' </summary>
    Public Sub HideApp(ByVal value As Boolean, ByVal ID As Integer)

        Dim sq As New SqlCeCommand("UPDATE Appuntamento SET Hide = @h WHERE ID = @ID", Conn)
        With sq.Parameters
            .AddWithValue("@h", value)
            .AddWithValue("@ID", ID)
        End With
        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            _dtAppPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Deletes only row id. Children that point to it through idApp stay, so
    ''' EliminaAppuntamentoECollegati is the call that removes a whole group.
    ''' </summary>
    Public Sub EliminaAppuntamento(ByVal id As Integer)
        Dim sq As New SqlCeCommand("DELETE FROM Appuntamento WHERE ID = @ID", Conn)
        With sq.Parameters
            .AddWithValue("@ID", id)
        End With
        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            _dtAppPublic = Nothing
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Loads row ID into this instance through a separate connection. With no matching row the
    ''' instance stays as it was. Errors go to CatchError without the command.
    ''' </summary>
    Public Sub CaricaDati(ByVal ID As Integer)
        Dim interface1 As New dbInterface.dbInterface
        Dim sql As String = "SELECT Appuntamento.* FROM Appuntamento WHERE ID=@Param1"
        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param1", ID)
        Try
            Dim dati As DataTable = interface1.ConvertSqlCeToInterfaceDataTable(sq)
            If dati.Rows.Count > 0 Then
                CaricaDati(dati.Rows(0))
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub

    ''' <summary>
    ''' Copies a row into this instance. It fills Cliente, Trattamento and Operatrice by looking up
    ''' their IDs in shared DataTables, which it builds on first use. Columns that may be null are
    ''' copied only when present, so a reused instance keeps its old values for null columns. Any
    ''' exception stops the copy at that column and goes to CatchError, which leaves the rest
    ''' unchanged.
    ''' </summary>
    Public Sub CaricaDati(ByVal reader As DataRow)

        Dim ccv As New ColorConverter
        Try

            Me.ID = reader.Item("ID")
            Me.Cliente.ID = reader.Item("Cliente")
            ' Builds the shared client table for CentroUtente the first time it is needed. The
            ' lookup below quotes the ID inside a DataTable.Select filter. If no client matches,
            ' only Cliente.ID is set.
            If IsNothing(_dtClientiPublic) Then _dtClientiPublic = (New Cliente() With {.Centro = CentroUtente}).RestituisciDTconEliminati("main")
            Dim RowCliente() As DataRow = _dtClientiPublic.Select("ID='" & Me.Cliente.ID & "'")
            If RowCliente.Length > 0 Then
                Me.Cliente.CaricaDati(RowCliente(0))
            End If
            ' Same lazy-cache pattern for treatments. The matched row goes to
            ' Trattamento.CaricaDati with True as its second argument.
            Me.Trattamento.ID = reader.Item("Trattamento")
            If IsNothing(_DtTrattPublic) Then
                _DtTrattPublic = (New Trattamento With {.Centro = CentroUtente}).ReturnDTAll("main")
            End If
            Dim RowTrattamento() As DataRow = _DtTrattPublic.Select("ID='" & Me.Trattamento.ID & "'")
            If RowTrattamento.Length > 0 Then
                Me.Trattamento.CaricaDati(RowTrattamento(0), True)
            End If
            If IsDBNull(reader.Item("Cabina")) = False Then
                Me.Cabina.ID = reader.Item("Cabina")
            End If
            ' Ora, DataPrenotazione, Data and Note are read without an IsDBNull check, so a null
            ' in any of them ends loading at that point through the Catch.
            Me.Ora = reader.Item("Ora")
            Me.DataPrenotazione = reader.Item("DataPrenotazione")
            Me.Data = reader.Item("Data")
            If IsDBNull(reader.Item("CampoWeb")) = False Then
                Me.CampoWeb = reader.Item("CampoWeb")
            End If
            If IsDBNull(reader.Item("Centro")) = False Then
                Me.Centro = New Centro With {.ID = reader.Item("Centro")}
            End If
            Me.Note = reader.Item("Note")
            If IsDBNull(reader.Item("Quarto1")) = False Then
                Me.Quarto1 = reader.Item("Quarto1")
            End If
            If IsDBNull(reader.Item("Quarto2")) = False Then
                Me.Quarto2 = reader.Item("Quarto2")
            End If
            If IsDBNull(reader.Item("Quarto3")) = False Then
                Me.Quarto3 = reader.Item("Quarto3")
            End If
            If IsDBNull(reader.Item("Quarto4")) = False Then
                Me.Quarto4 = reader.Item("Quarto4")
            End If
            ' The operator cache is scoped to the logged user's center code, while the client and
            ' treatment caches use CentroUtente.
            Me.Operatrice.ID = reader.Item("Operatrice")
            If IsNothing(_dtOpPublic) Then
                _dtOpPublic = (New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}).RestituisciDTOperatriciAncheEliminate
            End If

            Dim RowOperatrice() As DataRow = _dtOpPublic.Select("ID='" & Me.Operatrice.ID & "'")
            If RowOperatrice.Length > 0 Then
                Me.Operatrice.CaricaDati(RowOperatrice(0), False)
            End If
            ' Only the ID is set for PresoDa. Its other fields stay as the constructor left them.
            Me.PresoDa.ID = reader.Item("PresoDa")
            If IsDBNull(reader.Item("Colore")) = False Then
                Me.Colore = ccv.ConvertFromString(reader.Item("Colore"))
            End If
            ' Annullato, Provvisorio and ID_Acq also have no null check and must hold values.
            Me.NonPresentato = reader.Item("Annullato")
            Me.Provvisorio = reader.Item("Provvisorio")
            Me.ID_Acq = reader.Item("ID_Acq")
            If IsDBNull(reader.Item("min1")) = False Then
                Me.Min1 = reader.Item("min1")
            End If
            If IsDBNull(reader.Item("min2")) = False Then
                Me.Min2 = reader.Item("min2")
            End If
            If IsDBNull(reader.Item("min3")) = False Then
                Me.Min3 = reader.Item("min3")
            End If
            If IsDBNull(reader.Item("min4")) = False Then
                Me.Min4 = reader.Item("min4")
            End If
            If IsDBNull(reader.Item("min5")) = False Then
                Me.Min5 = reader.Item("min5")
            End If
            If IsDBNull(reader.Item("min6")) = False Then
                Me.Min6 = reader.Item("min6")
            End If
            If IsDBNull(reader.Item("min7")) = False Then
                Me.Min7 = reader.Item("min7")
            End If
            If IsDBNull(reader.Item("min8")) = False Then
                Me.Min8 = reader.Item("min8")
            End If
            If IsDBNull(reader.Item("min9")) = False Then
                Me.Min9 = reader.Item("min9")
            End If
            If IsDBNull(reader.Item("min10")) = False Then
                Me.Min10 = reader.Item("min10")
            End If
            If IsDBNull(reader.Item("min11")) = False Then
                Me.Min11 = reader.Item("min11")
            End If
            If IsDBNull(reader.Item("min12")) = False Then
                Me.Min12 = reader.Item("min12")
            End If
            If IsDBNull(reader.Item("idPromo")) = False Then
                Me.idPromo = reader.Item("idPromo")
            End If
            If IsDBNull(reader.Item("idRegalato")) = False Then
                Me.idRegalato = reader.Item("idRegalato")
            End If
            If IsDBNull(reader.Item("Hide")) = False Then
                Me.hide = reader.Item("Hide")
            End If
            If IsDBNull(reader.Item("idAppMacc")) = False Then
                Me.idAppMacc = reader.Item("idAppMacc")
            End If
            If IsDBNull(reader.Item("idanimale")) = False Then
                Me.idAnimale = reader.Item("idanimale")
            End If
            If IsDBNull(reader.Item("idOpLog")) = False Then
                Me.appPresoDa = reader.Item("idOpLog")
            End If
            If IsDBNull(reader.Item("googleId")) = False Then
                Me.googleId = reader.Item("googleId")
            End If

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub

#Region "Metodi Appuntamento Nuovi"
    ''' <summary>
    ''' True only on Sunday. Saturday counts as a normal day here.
    ''' </summary>
    Private Function WeekEnd() As Boolean
        Dim risultato As Boolean = False

        If Me.Data.DayOfWeek = DayOfWeek.Sunday Then
            risultato = True
        End If

        Return risultato
    End Function
    ''' <summary>
    ''' Returns True when Ora is outside working hours. For example, with OrarioApertura 8 and
    ''' OrarioChiusura 19, Ora 7 and Ora 20 are outside, while Ora 19 passes because the upper test
    ''' is &gt;= OrarioChiusura + 1.
    ''' </summary>
    Private Function OrarioLavorativo() As Boolean
        Dim risultato2 As Boolean = False

        If Me.Ora < OrarioApertura Then
            risultato2 = True
        ElseIf Me.Ora >= OrarioChiusura + 1 Then
            risultato2 = True
        End If

        Return risultato2
    End Function
    ''' <summary>
    ''' Returns the appointments of this instance's Data for the logged user's center with Annullato
    ''' equal to the argument. Me.Data is passed without .Date, so it has to be at midnight already.
    ''' </summary>
    Public Function AppuntamentiGiorno(Optional ByVal Annullati As Boolean = False) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE CONVERT(DATETIME, Data) = @Param1 " & _
                            "AND Centro=@Param2 " & _
                            "AND Annullato=@Annullato " & _
                            "AND Centro=@Param2 " & _
                            "ORDER BY Data"

        Dim sq As New SqlCeCommand(sql, Conn)
        sq.Parameters.AddWithValue("@Param1", Me.Data)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@Annullato", Annullati)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function

    ''' <summary>
    ''' Returns every appointment of the logged user's center ordered by Data. filtro is added after
    ''' the center condition without change, so it must start with " AND". returnStopDateTime uses
    ''' this method to refill _dtAppPublic. The Finally block closes the private connection if it is
    ''' still open.
    ''' </summary>
    Public Function AppuntamentiDT(Optional ByVal filtro As String = "") As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE Appuntamento.Centro=@Param2 " & filtro & _
                            " ORDER BY Data"

        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            If sq.Connection.State = ConnectionState.Open Then
                sq.Connection.Close()
            End If
        End Try

        Return dtd

    End Function

    ''' <summary>
    ''' Returns the same kind of columns for rows whose ID_Acq matches an Acq row. The INNER JOIN
    ''' drops appointments without one, and DISTINCT removes repeated rows. filtro must start with "
    ''' AND".
    ''' </summary>
    Public Function AppuntamentiDT2(Optional ByVal filtro As String = "") As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT DISTINCT  Appuntamento.ID, Appuntamento.DataPrenotazione, Appuntamento.Cliente, Appuntamento.Trattamento, Appuntamento.Ora, Appuntamento.Quarto1, Appuntamento.Quarto2, Appuntamento.Quarto3, Appuntamento.Quarto4, Appuntamento.Data, Appuntamento.CampoWeb, Appuntamento.Centro, Appuntamento.Colore, Appuntamento.Operatrice, Appuntamento.Annullato, Appuntamento.PresoDa, Appuntamento.Provvisorio, Appuntamento.ID_Acq, Appuntamento.Cabina, Appuntamento.Hide, Appuntamento.idApp, Appuntamento.m1, Appuntamento.m2, Appuntamento.m3, Appuntamento.m4, Appuntamento.mInizio, Appuntamento.mFine, Appuntamento.min1, Appuntamento.min2, Appuntamento.min3, Appuntamento.min4, Appuntamento.min5, Appuntamento.min6, Appuntamento.min7, Appuntamento.min8, Appuntamento.min9, Appuntamento.min10, Appuntamento.min11, Appuntamento.min12" & _
        " FROM Appuntamento INNER JOIN" & _
        " Acq ON Acq.ID = Appuntamento.ID_Acq" & _
        " WHERE Appuntamento.Centro=@Param2 " & filtro & _
        " ORDER BY Data"
        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd

    End Function
    ''' <summary>
    ''' The WHERE clause tests Acq.DEL. Rows with no matching Acq have NULL there and fail the test,
    ''' so only appointments whose Acq exists and is not flagged deleted come back. Acq.ID is also
    ''' returned next to Appuntamento.ID.
    ''' </summary>
    Public Function AppuntamentiDTouterjoinAcq(Optional ByVal filtro As String = "") As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT DISTINCT  Appuntamento.ID, Acq.ID, Appuntamento.DataPrenotazione, Appuntamento.Cliente, Appuntamento.Trattamento, Appuntamento.Ora, Appuntamento.Quarto1, Appuntamento.Quarto2, Appuntamento.Quarto3, " & _
                            "Appuntamento.Quarto4, Appuntamento.Data, Appuntamento.CampoWeb, Appuntamento.Centro, Appuntamento.Colore, Appuntamento.Operatrice, Appuntamento.Annullato, Appuntamento.PresoDa, Appuntamento.Provvisorio, " & _
                            "Appuntamento.ID_Acq, Appuntamento.Cabina, Appuntamento.Hide, Appuntamento.idApp, Appuntamento.m1, Appuntamento.m2, Appuntamento.m3, Appuntamento.m4, Appuntamento.mInizio, Appuntamento.mFine, " & _
                            "Appuntamento.min1, Appuntamento.min2, Appuntamento.min3, Appuntamento.min4, Appuntamento.min5, Appuntamento.min6, Appuntamento.min7, Appuntamento.min8, Appuntamento.min9, Appuntamento.min10, " & _
                            "Appuntamento.min11, Appuntamento.min12 " & _
                            "FROM Appuntamento LEFT OUTER JOIN " & _
                            "Acq ON Acq.ID = Appuntamento.ID_Acq " & _
                            "WHERE Appuntamento.Centro=@Param2 AND DEL='False' AND Acq.DEL = 'False' " & filtro & _
                            " ORDER BY Data"
        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd

    End Function
    ''' <summary>
    ''' Returns all appointments on one date for the logged user's center, annulled or not.
    ''' Data.Date removes any time part before the comparison.
    ''' </summary>
    Public Function AppuntamentiGiorno(ByVal Data As Date) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE CONVERT(DATETIME, Data) = @Param1 " & _
                            "AND Centro=@Param2 " & _
                            "ORDER BY Data"

        Dim sq As New SqlCeCommand(sql, Conn)
        sq.Parameters.AddWithValue("@Param1", Data.Date)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function

    ''' <summary>
    ''' Like the previous overload, limited to Annullato = 'True'.
    ''' </summary>
    Public Function AppuntamentiGiornoAnnullati(ByVal Data As Date) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE CONVERT(DATETIME, Data) = @Param1 " & _
                            "AND Centro=@Param2 " & _
                            "AND Annullato = 'True' " & _
                            "ORDER BY Data"

        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param1", Data.Date)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function

    ''' <summary>
    ''' Returns the appointments of one date that are not annulled. A nonzero _idCl adds a client
    ''' filter; for _idCl 42 the text " AND Cliente='42'" is appended. noAppFigli keeps only group
    ''' heads (ID = idApp). The center always comes from UtenteLoggato. Rows are sorted by hour,
    ''' then by the Quarto flags.
    ''' </summary>
    Public Function AppuntamentiGiornoNonAnnullati(ByVal Data As Date, ByVal Centro As Integer, Optional ByVal _idCl As Integer = 0, Optional noAppFigli As Boolean = False) As DataTable
        Dim filtroCliente As String = String.Empty
        Dim filtroAppFigli As String = String.Empty
        If Not _idCl = 0 Then
            filtroCliente = " AND Cliente='" & _idCl.ToString & "'"
        End If
        If noAppFigli Then
            filtroAppFigli = " AND ID = idApp "
        End If
        Dim dtd As New DataTable
        Dim sq As New SqlCeCommand("SELECT Appuntamento.* " & vbCrLf & _
                                   "FROM Appuntamento " & vbCrLf & _
                                   "WHERE CONVERT(DATETIME, Data) = @Param1 " & _
                                   "AND Centro=@Param2 " & _
                                   "AND Annullato = 'False' " & filtroCliente & filtroAppFigli & " " & vbCrLf & _
                                   "ORDER BY Data,Ora,Quarto1 DESC,Quarto2 DESC,Quarto3 DESC,Quarto4 DESC", New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param1", Data.Date)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function
    ''' <summary>
    ''' Returns provisional, not annulled appointments on or before the given date, in the same
    ''' order as the day view.
    ''' </summary>
    Public Function AppuntamentiMinoriUgualiGiornoNonAnnullatiEProv(ByVal Data As Date, ByVal Centro As Integer) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE CONVERT(DATETIME, Data) <= @Param1 " & _
                            "AND Centro=@Param2 " & _
                            "AND Annullato = 'False' " & _
                            "AND Provvisorio='True' " & _
                            "ORDER BY Data,Ora,Quarto1 DESC,Quarto2 DESC,Quarto3 DESC,Quarto4 DESC"
        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param1", Data.Date)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function
    ''' <summary>
    ''' Returns all appointments of a date, optionally for one client (_idCl 0 means every client).
    ''' It runs on the shared Conn.
    ''' </summary>
    Public Function AppuntamentiGiorno(ByVal Data As Date, ByVal Centro As Integer, Optional ByVal _idCl As Integer = 0) As DataTable
        Dim filtroCliente As String = String.Empty
        If Not _idCl = 0 Then
            filtroCliente = " AND Cliente='" & _idCl.ToString & "'"
        End If
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE CONVERT(DATETIME, Data) = @Param1 " & _
                            "AND Centro=@Param2 " & filtroCliente & " " & _
                            "ORDER BY Data"

        Dim sq As New SqlCeCommand(sql, Conn)
        sq.Parameters.AddWithValue("@Param1", Data.Date)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function


#Region "appuntamenti multipli"

    ''' <summary>
    ''' Returns the ID of the first row whose idApp equals ID, or 0 when there is none or the query
    ''' fails. No ORDER BY is given, so with several rows the one returned depends on the database.
    ''' </summary>
    Public Function AppuntamentoCollegato(ByVal ID As Integer) As Integer
        Dim dtd As New DataTable

        Dim sq As New SqlCeCommand("SELECT Appuntamento.* FROM Appuntamento WHERE idApp=@id", Conn)

        sq.Parameters.AddWithValue("@id", ID)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        If dtd.Rows.Count = 0 Then
            Return 0
        Else
            Return CInt(dtd.Rows(0).Item("ID"))
        End If
    End Function

#End Region

    ''' <summary>
    ''' Checks only the working hours. Sunday is not rejected here, unlike
    ''' ControllaDisponibilitàAppuntamentoModifica.
    ''' </summary>
    Public Function ControllaDisponibilitàAppuntamento() As Boolean
        Dim Disponibilità As Boolean = True

        If OrarioLavorativo() = True Then
            Disponibilità = False

            Return Disponibilità
        End If

        Return Disponibilità
    End Function

    ''' <summary>
    ''' Rejects Sundays first and then hours outside OrarioApertura..OrarioChiusura. It returns True
    ''' only when both checks pass.
    ''' </summary>
    Public Function ControllaDisponibilitàAppuntamentoModifica() As Boolean
        Dim Disponibilità As Boolean = True

        If WeekEnd() = True Then
            Disponibilità = False

            Return Disponibilità
        End If

        If OrarioLavorativo() = True Then
            Disponibilità = False

            Return Disponibilità
        End If

        Return Disponibilità
    End Function

    ''' <summary>
    ''' Returns every annulled (not presented) appointment of one client in the logged user's
    ''' center, ordered by date.
    ''' </summary>
    Public Function AppuntamentiClienteNonPresentato(ByVal IDCliente As Integer) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE Centro=@Param2 AND Annullato='True' AND Cliente=@Cliente " & _
                            "ORDER BY Data"
        Dim sq As New SqlCeCommand(sql, Conn)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@Cliente", IDCliente)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function

    ''' <summary>
    ''' Returns one client's provisional appointments. They are sorted by date, then by start minute
    ''' through the Min flags.
    ''' </summary>
    Public Function AppuntamentiClienteProvvisori(ByVal IDCliente As Integer) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE Centro=@Param2 AND Provvisorio='True' AND Cliente=@Cliente ORDER BY Data ASC, min1 DESC, min2 DESC, min3 DESC, min4 DESC, min5 DESC, min6 DESC, min7 DESC, min8 DESC, min9 DESC, min10 DESC, min11 DESC, min12 DESC"
        Dim sq As New SqlCeCommand(sql, Conn)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@Cliente", IDCliente)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function

    ''' <summary>
    ''' Returns provisional, not hidden appointments of a client. The LEFT OUTER JOIN to Acq lets
    ''' filtroPrenotati refer to Acq columns, and it is appended as it is, so it must start with "
    ''' AND". With filtroData, only dates from eight months before today on are kept.
    ''' </summary>
    Public Function AppuntamentiClienteProvvisoriENonHide(ByVal IDCliente As Integer, Optional ByVal filtroData As Boolean = False,
                                                          Optional ByVal filtroPrenotati As String = "") As DataTable
        Dim dtd As New DataTable
        Dim _FiltroData As String = ""
        If filtroData Then
            _FiltroData = " AND Appuntamento.Data >= @d1  "
        End If
        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento left OUTER JOIN" & _
                        " Acq On Acq.ID=Appuntamento.ID_Acq " & _
                            "WHERE Appuntamento.Centro=@Param2 AND (Hide='False' OR Hide IS NULL) AND Appuntamento.Provvisorio='True' AND Appuntamento.Cliente=@Cliente " & _FiltroData & filtroPrenotati & " ORDER BY Data ASC, min1 DESC, min2 DESC, min3 DESC, min4 DESC, min5 DESC, min6 DESC, min7 DESC, min8 DESC, min9 DESC, min10 DESC, min11 DESC, min12 DESC"
        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@Cliente", IDCliente)
        If filtroData Then
            ' DateAdd by -8 months keeps the day of the month unless the target month is shorter;
            ' a start on day 31 lands on the last day of that month.
            sq.Parameters.AddWithValue("@d1", DateAdd(DateInterval.Month, -8, Today.Date))
        End If

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function
    ''' <summary>
    ''' Returns a client's appointments with no linked purchase (ID_Acq = 0) that are not
    ''' provisional. It uses the same optional eight-month window and the same appended
    ''' filtroPrenotati as the method above.
    ''' </summary>
    Public Function AppuntamentiClienteRegalati(ByVal IDCliente As Integer, Optional ByVal filtroData As Boolean = False,
                                                          Optional ByVal filtroPrenotati As String = "") As DataTable
        Dim dtd As New DataTable
        Dim _FiltroData As String = ""
        If filtroData Then
            _FiltroData = " AND Appuntamento.Data >= @d1  "
        End If
        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento left OUTER JOIN" & _
                        " Acq On Acq.ID=Appuntamento.ID_Acq " & _
                            "WHERE Appuntamento.Centro=@Param2 AND ID_Acq = 0 AND Appuntamento.Provvisorio='False' AND Appuntamento.Cliente=@Cliente " & _FiltroData & filtroPrenotati & " ORDER BY Data ASC, min1 DESC, min2 DESC, min3 DESC, min4 DESC, min5 DESC, min6 DESC, min7 DESC, min8 DESC, min9 DESC, min10 DESC, min11 DESC, min12 DESC"
        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@Cliente", IDCliente)
        If filtroData Then
            sq.Parameters.AddWithValue("@d1", DateAdd(DateInterval.Month, -8, Today.Date))
        End If

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function
    ''' <summary>
    ''' da and a have no declared type, so .date is resolved at run time, and both must be Date
    ''' values. When a is Nothing the range is open-ended from da. Otherwise BETWEEN includes both
    ''' ends, and because stored dates have no time part, the whole day a is included. Hidden rows
    ''' are excluded.
    ''' </summary>
    Public Function AppPresenteFuturo(da, ByVal a) As DataTable
        Dim dtd As New DataTable
        Dim _FiltroData As String = ""
        If IsNothing(a) Then
            _FiltroData = " AND Appuntamento.Data >= @d1  "
        Else
            _FiltroData = " AND Appuntamento.Data BETWEEN @d1 AND @d2 "
        End If
        Dim sql As String = "SELECT Appuntamento.* " &
                            " FROM Appuntamento left OUTER JOIN " &
                            "Acq On Acq.ID=Appuntamento.ID_Acq " &
                            " WHERE Appuntamento.Centro=@Param2 AND (Hide='False' OR Hide IS NULL) " & _FiltroData & " ORDER BY Data ASC, min1 DESC, min2 DESC, min3 DESC, min4 DESC, min5 DESC, min6 DESC, min7 DESC, min8 DESC, min9 DESC, min10 DESC, min11 DESC, min12 DESC"
        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@d1", da.date)
        If Not IsNothing(a) Then
            sq.Parameters.AddWithValue("@d2", a.date)
        End If
        Try
            dtd = New dbInterface.dbInterface().ConvertSqlCeToInterfaceDataTable(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally

        End Try
        Return dtd
    End Function
    ''' <summary>
    ''' Returns every appointment of the logged user's center linked to one Acq, whatever its
    ''' Provvisorio value.
    ''' </summary>
    Public Function AppuntamentoClienteProvvisoriDatoAcq(ByVal IDAcq As Integer) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE Centro=@Param2 AND ID_Acq=@ID " & _
                            "ORDER BY Data"
        Dim sq As New SqlCeCommand(sql, Conn)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@ID", IDAcq)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function
    ''' <summary>
    ''' Like the method above, but only group heads (idApp = ID), so linked child rows are left out.
    ''' </summary>
    Public Function AppuntamentoClienteDatoAcq(ByVal IDAcq As Integer) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE Centro=@Param2 AND ID_Acq=@ID AND (idApp = ID) " & _
                            "ORDER BY Data"
        Dim sq As New SqlCeCommand(sql, Conn)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@ID", IDAcq)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function
    ''' <summary>
    ''' Returns one client's group heads in the logged user's center, ordered by date.
    ''' </summary>
    Public Function AppuntamentoCliente(ByVal cl As Integer) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE Centro=@Param2 AND (idApp = ID) AND Cliente=@cl " & _
                            "ORDER BY Data"
        Dim sq As New SqlCeCommand(sql, Conn)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@cl", cl)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function

    ''' <summary>
    ''' Returns the center's appointments from today on. DATEADD(dd, 0, DATEDIFF(dd, 0, GETDATE()))
    ''' is today at midnight. The Operatrice column is not filtered here.
    ''' </summary>
    Friend Function VerificaAppuntamentiSenzaOperatoreDaOggiAFuturo() As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.* " & _
                            "FROM Appuntamento " & _
                            "WHERE Centro=@Param2 " & _
                            "AND (Data >= DATEADD(dd, 0, DATEDIFF(dd, 0, GETDATE()))) " & _
                            "ORDER BY Data ASC"


        Dim sq As New SqlCeCommand(sql, Conn)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function

#End Region


    ''' <summary>
    ''' Joins treatment, client, cabin and operator names to the non-annulled appointments between
    ''' two dates. _Op 0 drops the operator filter, and _Op above 0 adds it together with its
    ''' parameter. The INNER JOIN on Utenti leaves out rows whose Operatrice has no Utenti row. The
    ''' overload without _Op uses a LEFT JOIN and keeps them.
    ''' </summary>
    Public Function AppuntamentiNonAnnullatiInvervallo(ByVal Data As Date, ByVal Data2 As Date, ByVal Centro As Integer, _Op As Integer) As DataTable
        Dim filtroOP As String = " AND Appuntamento.Operatrice=@Op "
        If _Op = 0 Then filtroOP = String.Empty
        Dim dtd As New DataTable
        Dim sq As New SqlCeCommand("SELECT Appuntamento.*, Trattamento.Nome AS NomeTratt, Cliente.Nome + ' ' + " & _
                                   "Cliente.Cognome AS NomeCliente, Trattamento.Durata AS DurataTratt, " & _
                                   "Utenti.Nome + ' ' + Utenti.Cognome AS NomeOperatrice, " & _
                                   "CASE Cabina WHEN 0 THEN 'Nessuna cabina selezionata' ELSE Cabina.Nome END AS NomeCabina, Trattamento.Super " & _
                                   "FROM Appuntamento INNER JOIN " & _
                                   "Trattamento ON Trattamento.ID=Appuntamento.Trattamento LEFT OUTER JOIN " & _
                                   "Cliente ON Cliente.ID=Appuntamento.Cliente LEFT OUTER JOIN " & _
                                   "Cabina ON Cabina.ID=Appuntamento.Cabina INNER JOIN " & _
                                   "Utenti ON Utenti.ID=Appuntamento.Operatrice " & _
                                   "WHERE CONVERT(DATETIME, Appuntamento.Data) BETWEEN @Param1 AND @Param3" & _
                                   " AND Appuntamento.Centro=@Param2 AND Appuntamento.Annullato = 'False'  " & filtroOP & "ORDER BY Appuntamento.Data, Ora ASC, Min1 DESC, Min2 DESC, Min3 DESC, Min4 DESC, Min5 DESC, Min6 DESC, Min7 DESC, Min8 DESC, Min9 DESC, Min10 DESC, Min11 DESC, Min12 DESC", New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param1", Data.Date)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        ' The end bound is Data2 at 23:59:59, so the last day is included. For Data on the 3rd and
        ' Data2 on the 5th, the range runs from the 3rd at 00:00:00 to the 5th at 23:59:59.
        sq.Parameters.AddWithValue("@Param3", New Date(Data2.Year, Data2.Month, Data2.Day, 23, 59, 59))
        If _Op > 0 Then
            sq.Parameters.AddWithValue("@Op", _Op)
        End If
        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function

    ''' <summary>
    ''' Same interval query without an operator filter. It also adds the treatment category name and
    ''' ID through a LEFT JOIN, so treatments without a category still appear.
    ''' </summary>
    Public Function AppuntamentiNonAnnullatiInvervallo(ByVal Data As Date, ByVal Data2 As Date, ByVal Centro As Integer) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.*, Trattamento.Nome AS NomeTratt, Cliente.Nome + ' ' + " & _
                                   "Cliente.Cognome AS NomeCliente, Trattamento.Durata AS DurataTratt, " & _
                                   "Utenti.Nome + ' ' + Utenti.Cognome AS NomeOperatrice, " & _
                                   "CASE Cabina WHEN 0 THEN 'Nessuna cabina selezionata' ELSE Cabina.Nome END AS NomeCabina, " & _
                                   "Trattamento.Super, CategoriaTrattamento.Nome AS Categoria, CategoriaTrattamento.ID AS CategoriaID " & _
                                   "FROM Appuntamento INNER JOIN " & _
                                   "Trattamento ON Trattamento.ID=Appuntamento.Trattamento " & _
                                   "LEFT OUTER JOIN CategoriaTrattamento ON " & _
                                   "CategoriaTrattamento.ID=Trattamento.Categoria LEFT OUTER JOIN " & _
                                   "Cliente ON Cliente.ID=Appuntamento.Cliente LEFT OUTER JOIN " & _
                                   "Cabina ON Cabina.ID=Appuntamento.Cabina LEFT OUTER JOIN " & _
                                   "Utenti ON Utenti.ID=Appuntamento.Operatrice " & _
                                   "WHERE CONVERT(DATETIME, Appuntamento.Data) BETWEEN @Param1 AND @Param3" & _
                                   " AND Appuntamento.Centro=@Param2 AND Appuntamento.Annullato = 'False' ORDER BY Appuntamento.Data, Ora ASC, Min1 DESC, Min2 DESC, Min3 DESC, Min4 DESC, Min5 DESC, Min6 DESC, Min7 DESC, Min8 DESC, Min9 DESC, Min10 DESC, Min11 DESC, Min12 DESC"

        Dim sq As New SqlCeCommand(sql, Conn)
        sq.Parameters.AddWithValue("@Param1", Data.Date)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@Param3", New Date(Data2.Year, Data2.Month, Data2.Day, 23, 59, 59))
        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function

    ''' <summary>
    ''' Interval query limited to one treatment category. Here the end bound is Data2.Date, which
    ''' still covers the last day because stored dates have no time part.
    ''' </summary>
    Public Function AppuntamentiNonAnnullatiInvervalloCategoriaTratt(ByVal Data As Date, ByVal Data2 As Date, ByVal Centro As Integer, ByVal cat As String) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.*, Trattamento.Nome AS NomeTratt, Cliente.Nome + ' ' + " &
                                   "Cliente.Cognome AS NomeCliente, Trattamento.Durata AS DurataTratt, " &
                                   "Utenti.Nome + ' ' + Utenti.Cognome AS NomeOperatrice, " &
                                   "CASE Cabina WHEN 0 THEN 'Nessuna cabina selezionata' ELSE Cabina.Nome END AS NomeCabina, Trattamento.Super " &
                                   "FROM Appuntamento INNER JOIN " &
                                   "Trattamento ON Trattamento.ID=Appuntamento.Trattamento LEFT OUTER JOIN " &
                                   "Cliente ON Cliente.ID=Appuntamento.Cliente LEFT OUTER JOIN " &
                                   "Cabina ON Cabina.ID=Appuntamento.Cabina LEFT OUTER JOIN " &
                                   "Utenti ON Utenti.ID=Appuntamento.Operatrice " &
                                   "WHERE CONVERT(DATETIME, Appuntamento.Data) BETWEEN @Param1 AND @Param3" &
                                   " AND Appuntamento.Centro=@Param2 AND Appuntamento.Annullato = 'False' AND Trattamento.Categoria=@cat ORDER BY Appuntamento.Data, Ora ASC, Min1 DESC, Min2 DESC, Min3 DESC, Min4 DESC, Min5 DESC, Min6 DESC, Min7 DESC, Min8 DESC, Min9 DESC, Min10 DESC, Min11 DESC, Min12 DESC"

        Dim sq As New SqlCeCommand(sql, Conn)
        sq.Parameters.AddWithValue("@Param1", Data.Date)
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@Param3", Data2.Date)
        sq.Parameters.AddWithValue("@cat", cat)
        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function

    ''' <summary>
    ''' Gives operator Op to every appointment from today on in the logged user's center whose
    ''' Operatrice is 0, then clears the cache.
    ''' </summary>
    Public Sub UpdateAppuntamentiSenzaOperatore(ByVal Op As Integer)

        Dim sq As New SqlCeCommand("UPDATE Appuntamento SET Operatrice = @o WHERE Centro=@Param2 AND (Data >= DATEADD(dd, 0, DATEDIFF(dd, 0, GETDATE()))) AND Operatrice = 0", Conn)
        With sq.Parameters
            .AddWithValue("@o", Op)
            .AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        End With

        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            _dtAppPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the children of group head id (idApp = id) but keeps the head row itself, then
    ''' closes the private connection if it is open.
    ''' </summary>
    Public Sub EliminaAppuntamentiCollegati(ByVal id As Integer, Optional ByVal _svuotaDtPublic As Boolean = True)


        Dim sq As New SqlCeCommand("DELETE FROM Appuntamento WHERE idApp = @ID AND ID <> @ID", New SqlCeConnection(Conn.ConnectionString))


        With sq.Parameters
            .AddWithValue("@ID", id)

        End With

        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            If _svuotaDtPublic Then
                _dtAppPublic = Nothing
            End If
            If sq.Connection.State = ConnectionState.Open Then
                sq.Connection.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Deletes group head id together with all rows that point to it through idApp, in one
    ''' statement.
    ''' </summary>
    Public Sub EliminaAppuntamentoECollegati(ByVal id As Integer)

        Dim sq As New SqlCeCommand("DELETE FROM Appuntamento WHERE idApp = @ID OR ID = @ID", New SqlCeConnection(Conn.ConnectionString))

        With sq.Parameters
            .AddWithValue("@ID", id)
        End With

        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            _dtAppPublic = Nothing
            If sq.Connection.State = ConnectionState.Open Then
                sq.Connection.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same delete, run directly on the caller's connection with ExecuteNonQuery instead of
    ''' dbInterface. The caller must open _conn first and owns it afterwards. Errors still go to
    ''' CatchError.
    ''' </summary>
    Public Sub EliminaAppuntamentoECollegati(ByVal id As Integer, ByRef _conn As SqlCeConnection)

        Dim sq As New SqlCeCommand("DELETE FROM Appuntamento WHERE idApp = @ID OR ID = @ID", _conn)

        With sq.Parameters
            .AddWithValue("@ID", id)
        End With

        Try
            sq.ExecuteNonQuery()

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            _dtAppPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the rows of machine group id apart from its head row, matched through idAppMacc.
    ''' </summary>
    Public Sub EliminaAppuntamentiCollegatiMacchinario(ByVal id As Integer)


        Dim sq As New SqlCeCommand("DELETE FROM Appuntamento WHERE idAppMacc = @ID AND ID <> @ID", New SqlCeConnection(Conn.ConnectionString))


        With sq.Parameters
            .AddWithValue("@ID", id)

        End With

        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            _dtAppPublic = Nothing
            If sq.Connection.State = ConnectionState.Open Then
                sq.Connection.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns a client's non-annulled appointments from today on. The Trattamento column holds the
    ''' treatment name from the join instead of its ID, and idApp is included so the caller can tell
    ''' heads from children.
    ''' </summary>
    Public Function AppuntamentiClienteMaggioriUgualiGiornoNonAnnullati(ByVal idCliente As Integer, ByVal Centro As Integer) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Appuntamento.ID," & _
                            "Trattamento.Nome AS Trattamento, Appuntamento.Ora, Quarto1," & _
                            "Quarto2,Quarto3,Quarto4, Data, min1,min2,min3,min4,min5,min6,min7,min8,min9,min10,min11,min12,idApp " & _
                            "FROM Appuntamento" & _
                            " INNER JOIN Trattamento ON Trattamento.ID=Appuntamento.Trattamento " & _
                            "WHERE (Data >= DATEADD(dd, 0, DATEDIFF(dd, 0, GETDATE()))) AND Appuntamento.Centro=@Param2 AND Annullato = 'False' AND Cliente=@cl ORDER BY Data,Ora,min1 DESC,min2 DESC,min3 DESC,min4 DESC, min5 DESC, min6 DESC, min7 DESC, min8 DESC, min9 DESC, min10 DESC, min11 DESC, min12 DESC "
        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@cl", idCliente)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function
    ''' <summary>
    ''' Lists clients who had the treatment in the given calendar year, using DATEPART on Data.
    ''' Clients flagged DEL are skipped. There is no DISTINCT, so a client with three such
    ''' appointments appears three times.
    ''' </summary>
    Public Function AppuntamentiTrattamentoInAnno(ByVal idTrattamento As Integer, ByVal Anno As Integer, ByVal Centro As Integer) As DataTable
        Dim dtd As New DataTable

        Dim sql As String = "SELECT Cliente.Nome + ' ' + " &
                                   "Cliente.Cognome AS Cliente, Cliente.Telefono, Cliente.Email, Cliente.Nome,Cliente.Cognome, Cliente.ID " &
                                   "FROM Appuntamento INNER JOIN " &
                                   "Trattamento ON Trattamento.ID=Appuntamento.Trattamento INNER JOIN " &
                                   "Cliente ON Cliente.ID = Appuntamento.Cliente " &
                                   "WHERE DATEPART(YEAR,Data) = @anno AND Appuntamento.Centro=@Param2 AND Annullato = 'False' AND Trattamento=@tr AND Cliente.DEL = 'False' ORDER BY Data,Ora,Quarto1 DESC,Quarto2 DESC,Quarto3 DESC,Quarto4 DESC "
        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param2", UtenteLoggato.CodiceCentro)
        sq.Parameters.AddWithValue("@tr", idTrattamento)
        sq.Parameters.AddWithValue("@anno", Anno)
        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
        End Try

        Return dtd
    End Function

    Public Sub SetIDpromo(ByVal ID As Integer, ByVal idpromo As Integer)

        Dim sq As New SqlCeCommand("UPDATE Appuntamento SET idPromo=@idApp WHERE ID = @ID", New SqlCeConnection(Conn.ConnectionString))
        With sq.Parameters
            .AddWithValue("@IDApp", idpromo)
            .AddWithValue("@ID", ID)
        End With
        Try
            Dim interfaccia As New dbInterface.dbInterface
            interfaccia.ConvertSqlCeToInterface(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            _dtAppPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Returns the minute text of the first Min flag that is set, in 5-minute steps. Min4 gives
    ''' "15". When no flag is set, the final Else returns "55", the same result as Min12.
    ''' </summary>
    Public Function ReturnAppMin() As String
        If Min1 Then
            Return "00"
        ElseIf Min2 Then
            Return "05"
        ElseIf Min3 Then
            Return "10"
        ElseIf Min4 Then
            Return "15"
        ElseIf Min5 Then
            Return "20"
        ElseIf Min6 Then
            Return "25"
        ElseIf Min7 Then
            Return "30"
        ElseIf Min8 Then
            Return "35"
        ElseIf Min9 Then
            Return "40"
        ElseIf Min10 Then
            Return "45"
        ElseIf Min11 Then
            Return "50"
        Else
            Return "55"
        End If
    End Function
    ''' <summary>
    ''' Shared. Returns one day's appointments with their Acq ID and, through AcqTr and Acquisti, a
    ''' price including VAT. Data is compared for equality without .Date, so pass a midnight value.
    ''' _filtro must start with " AND". It runs through SQLQuery.RestituisciDataTable, not
    ''' dbInterface.
    ''' </summary>
    Public Shared Function DataTableDay(ByVal Data As Date, Optional ByVal _filtro As String = "") As DataTable
        Dim dtd As New DataTable
        Dim s As String = ""
        ' With the FriendPay module on, for a user who is not an administrator and lacks
        ' visFriendPay, past days hide rows whose Acq.Pagamento is 'Prenotazioni'. A NULL
        ' Pagamento from an unmatched join also fails the <> test and is hidden.
        If LockPremium.moduloFrienPay AndAlso Not UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore AndAlso Not UtenteLoggato.visFriendPay Then
            If Data.Date < Today.Date Then
                s = " AND Acq.Pagamento <> 'Prenotazioni' "
            End If
        End If
        ' Price is Prezzo × (1 + PercIVA/100); with decimal columns, Prezzo 50 and PercIVA 22 give
        ' 61. Each matching AcqTr row yields its own result row, so one appointment can appear
        ' more than once.
        Dim sql As String = "SELECT Appuntamento.*, Acq.ID AS acqID, Acquisti.Prezzo * (1 + (Acquisti.PercIVA/100)) AS Prezzo " &
                            "FROM Appuntamento left OUTER JOIN " &
                            "Acq ON Acq.ID=Appuntamento.ID_Acq " &
                            "left outer join AcqTr ON AcqTr.idApp = Appuntamento.ID " &
                            "left outer join Acquisti ON Acquisti.ID = AcqTr.idAcquisto " &
                            "WHERE Appuntamento.Centro=@centro AND CONVERT(DATETIME, Appuntamento.Data) = @Param1 " & _filtro & s &
                            "ORDER BY Appuntamento.Data ASC, Ora ASC, Min1 DESC, Min2 DESC, Min3 DESC, Min4 DESC, Min5 DESC, Min6 DESC, Min7 DESC, Min8 DESC, Min9 DESC, Min10 DESC, Min11 DESC, Min12 DESC"

        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param1", Data)
        sq.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New SQLQuery
            dtd = interfaccia.RestituisciDataTable(sq)

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            If sq.Connection.State = ConnectionState.Open Then
                sq.Connection.Close()
            End If
        End Try
        Return dtd
    End Function

    ''' <summary>
    ''' Returns appointments on two given dates only, not the days between them. s stays empty, so
    ''' no FriendPay filter applies.
    ''' </summary>
    Public Function DataTableDay2Date(ByVal Data1 As Date, Data2 As Date, Optional ByVal _filtro As String = "") As DataTable
        Dim dtd As New DataTable
        Dim s As String = ""
        Dim sql As String = "SELECT Appuntamento.*, Acq.ID AS acqID " &
                            "FROM Appuntamento left OUTER JOIN " &
                            "Acq ON Acq.ID=Appuntamento.ID_Acq " &
                            "WHERE Appuntamento.Centro=@centro AND (CONVERT(DATETIME, Appuntamento.Data) = @Param1 OR CONVERT(DATETIME, Appuntamento.Data) = @Param2) " & _filtro & s &
                            "ORDER BY Appuntamento.Data ASC, Ora ASC, Min1 DESC, Min2 DESC, Min3 DESC, Min4 DESC, Min5 DESC, Min6 DESC, Min7 DESC, Min8 DESC, Min9 DESC, Min10 DESC, Min11 DESC, Min12 DESC"


        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param1", Data1)
        sq.Parameters.AddWithValue("@Param2", Data2)
        sq.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
        End Try
        Return dtd
    End Function
    ''' <summary>
    ''' Returns appointments from the start of Data to 23:59:59 of Data2. The FriendPay filter
    ''' depends only on whether the start date is in the past. Once it applies, it also hides such
    ''' rows on future days in the range.
    ''' </summary>
    Public Function DataTableDayRange(ByVal Data As Date, ByVal Data2 As Date, Optional ByVal _filtro As String = "") As DataTable
        Dim dtd As New DataTable
        Dim s As String = ""
        If LockPremium.moduloFrienPay And Not (UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore) And Not UtenteLoggato.visFriendPay Then
            If Data.Date < Today.Date Then
                s = " AND Acq.Pagamento <> 'Prenotazioni' "
            End If
        End If
        Dim sql As String = "SELECT Appuntamento.*, Acq.ID AS acqID " &
                            "FROM Appuntamento left OUTER JOIN " &
                            "Acq ON Acq.ID=Appuntamento.ID_Acq " &
                            "WHERE Appuntamento.Centro=@centro AND CONVERT(DATETIME, Appuntamento.Data) BETWEEN @Param1 AND @Param2 " & _filtro & s &
                            "ORDER BY Appuntamento.Data ASC, Ora ASC, Min1 DESC, Min2 DESC, Min3 DESC, Min4 DESC, Min5 DESC, Min6 DESC, Min7 DESC, Min8 DESC, Min9 DESC, Min10 DESC, Min11 DESC, Min12 DESC"


        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param1", Data.Date)
        sq.Parameters.AddWithValue("@Param2", New Date(Data2.Year, Data2.Month, Data2.Day, 23, 59, 59))
        sq.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
        End Try
        Return dtd
    End Function
    ''' <summary>
    ''' Returns appointments strictly before the given date, under the same FriendPay rule tested on
    ''' that date.
    ''' </summary>
    Public Function DataTableDayFinoA(ByVal Data As Date, Optional ByVal _filtro As String = "") As DataTable
        Dim dtd As New DataTable
        Dim s As String = ""
        If LockPremium.moduloFrienPay And Not (UtenteLoggato.CategoriaAccount = Utente.TipoDiAccount.Amministratore) And Not UtenteLoggato.visFriendPay Then
            If Data.Date < Today.Date Then
                s = " AND Acq.Pagamento <> 'Prenotazioni' "
            End If
        End If
        Dim sql As String = "SELECT Appuntamento.*, Acq.ID AS acqID " &
                            "FROM Appuntamento left OUTER JOIN " &
                            "Acq ON Acq.ID=Appuntamento.ID_Acq " &
                            "WHERE Appuntamento.Centro=@centro AND CONVERT(DATETIME, Appuntamento.Data) < @Param1 " & _filtro & s &
                            "ORDER BY Appuntamento.Data ASC, Ora ASC, Min1 DESC, Min2 DESC, Min3 DESC, Min4 DESC, Min5 DESC, Min6 DESC, Min7 DESC, Min8 DESC, Min9 DESC, Min10 DESC, Min11 DESC, Min12 DESC"


        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@Param1", Data.Date)
        sq.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
        End Try
        Return dtd
    End Function

    ''' <summary>
    ''' Returns every appointment of the logged user's center, sorted by date, hour and start
    ''' minute.
    ''' </summary>
    Public Function DataTableAll() As DataTable
        Dim dtd As New DataTable
        Dim sql As String = "SELECT Appuntamento.* FROM Appuntamento where Centro=@centro ORDER BY Data ASC, Ora ASC, Min1 DESC, Min2 DESC, Min3 DESC, Min4 DESC, Min5 DESC, Min6 DESC, Min7 DESC, Min8 DESC, Min9 DESC, Min10 DESC, Min11 DESC, Min12 DESC"

        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
        End Try
        Return dtd

    End Function

    ''' <summary>
    ''' Shared and not limited to a center: it returns the whole table ordered by date, and closes
    ''' its connection afterwards.
    ''' </summary>
    Public Shared Function getAppuntamentiDt() As DataTable
        Dim dtd As New DataTable
        Dim sql As String = "SELECT Appuntamento.* " &
                            "FROM Appuntamento ORDER BY Data"
        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)
        Catch ex As Exception
            CatchError(ex, sq, "")
        Finally
            If sq.Connection.State = ConnectionState.Open Then sq.Connection.Close()
        End Try

        Return dtd

    End Function

    ''' <summary>
    ''' Returns the center's appointments with idRegalato above 0, in the day-view order.
    ''' </summary>
    Public Function RegaliDataTable() As DataTable
        Dim dtd As New DataTable
        Dim sql As String = "SELECT Appuntamento.* " &
                            "FROM Appuntamento" &
                            " WHERE Centro=@centro and idRegalato > 0 ORDER BY Data ASC, Ora ASC, Min1 DESC, Min2 DESC, Min3 DESC, Min4 DESC, Min5 DESC, Min6 DESC, Min7 DESC, Min8 DESC, Min9 DESC, Min10 DESC, Min11 DESC, Min12 DESC"

        Dim sq As New SqlCeCommand(sql, New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

        Try
            Dim interfaccia As New dbInterface.dbInterface
            dtd = interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
        End Try
        Return dtd

    End Function

    'per trattamenti in attesa
    Public Sub scriviNonPresentato(ByVal idapp As Integer, ByVal cl As String, ByVal tr As String, ByVal data As Date, ByVal idcliente As Integer)
        ' Inserts a row into nonPresentato, stamped with the logged user's center. It has no Try
        ' block, so errors reach the caller, and it does not touch _dtAppPublic.
        Dim sq As New SqlCeCommand("insert into nonPresentato(idApp,cliente,data,trattamento,idCliente,centro) values(@app,@cl,@d,@tr,@idcl,@centro)", New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@app", idapp)
        sq.Parameters.AddWithValue("@cl", cl)
        sq.Parameters.AddWithValue("@tr", tr)
        sq.Parameters.AddWithValue("@d", data)
        sq.Parameters.AddWithValue("@idcl", idcliente)
        sq.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

        Dim interfaccia As New dbInterface.dbInterface
        interfaccia.ConvertSqlCeToInterface(sq)
    End Sub

    ''' <summary>
    ''' Reads every nonPresentato row of client cl. It is not filtered by center and has no error
    ''' handling.
    ''' </summary>
    Public Function leggiNonPresentato(ByVal cl As Integer) As DataTable
        Dim sq As New SqlCeCommand("select nonPresentato.* from nonPresentato where idCliente=@cl", New SqlCeConnection(Conn.ConnectionString))
        sq.Parameters.AddWithValue("@cl", cl)

        Dim interfaccia As New dbInterface.dbInterface

        Return interfaccia.ConvertSqlCeToInterfaceDataTable(sq)

    End Function
    ''' <summary>
    ''' Lists appointments from the last giorni days for clients of the center who have an email
    ''' address. Only group heads are kept. valReg is NULL when no row in valutazioni points to the
    ''' appointment. The inner joins drop appointments whose treatment or operator row is missing.
    ''' </summary>
    Public Function leggiClientiConAppUltimiNGiorni(giorni As Integer) As DataTable
        Dim sq As New SqlCeCommand("select  Appuntamento.Data, Cliente.Cognome + ' ' + Cliente.Nome AS Cliente, Utenti.Cognome + ' ' + Utenti.Nome AS Operatrice, Cliente.Email,  Appuntamento.Trattamento as idTr,Appuntamento.ID as idApp, Cliente.ID as idCl, Trattamento.Nome AS Trattamento, Utenti.ID AS idOp, Cliente.Nome, Cliente.Cognome, valutazioni.id As valReg " & vbCrLf & _
                                   "from Cliente " & vbCrLf & _
                                   "inner join Appuntamento ON Cliente.ID = Appuntamento.Cliente " & vbCrLf & _
                                   "inner join Trattamento ON Trattamento.ID=Appuntamento.Trattamento " & vbCrLf & _
                                   "inner join Utenti on Utenti.ID=Appuntamento.Operatrice " & vbCrLf & _
                                   "left outer join valutazioni on valutazioni.idApp=Appuntamento.ID " & vbCrLf & _
                                   "Where Cliente.Centro=@centro and Cliente.Email <> '' and Appuntamento.Data between @d1 and @d2 and Appuntamento.ID = Appuntamento.idApp " & vbCrLf & _
                                   "order by Appuntamento.Data DESC", New SqlCeConnection(Conn.ConnectionString))
        ' Both ends are included: giorni 7 spans from seven days before today to today, eight
        ' dates in all.
        sq.Parameters.AddWithValue("@d1", DateAdd(DateInterval.Day, -giorni, Today.Date))
        sq.Parameters.AddWithValue("@d2", Today.Date)
        sq.Parameters.AddWithValue("@centro", UtenteLoggato.CodiceCentro)

        Dim interfaccia As New dbInterface.dbInterface

        Return interfaccia.ConvertSqlCeToInterfaceDataTable(sq)
    End Function
    'clona classe appuntamento
    Public Function Clone(y As Appuntamento) As Appuntamento
        ' Builds a new Appuntamento from y, not from Me. It copies ID and every property, with
        ' sub-objects such as Cliente and Trattamento assigned directly from y.
        Dim R As New Appuntamento
        With y
            R.ID = .ID
            R.DataPrenotazione = .DataPrenotazione
            R.Cliente = .Cliente
            R.Trattamento = .Trattamento
            R.Data = .Data
            R.Ora = .Ora
            R.Quarto1 = .Quarto1
            R.Quarto2 = .Quarto2
            R.Quarto3 = .Quarto3
            R.Quarto4 = .Quarto4
            R.Note = .Note
            R.NonPresentato = .NonPresentato
            R.CampoWeb = .CampoWeb
            R.Colore = .Colore
            R.Operatrice = .Operatrice
            R.PresoDa = .PresoDa
            R.Centro = .Centro
            R.Provvisorio = .Provvisorio
            R.ID_Acq = .ID_Acq
            R.Cabina = .Cabina
            R.googleId = .googleId
            R.Min1 = .Min1
            R.Min2 = .Min2
            R.Min3 = .Min3
            R.Min4 = .Min4
            R.Min5 = .Min5
            R.Min6 = .Min6
            R.Min7 = .Min7
            R.Min8 = .Min8
            R.Min9 = .Min9
            R.Min10 = .Min10
            R.Min11 = .Min11
            R.Min12 = .Min12
            R.idPromo = .idPromo
            R.idRegalato = .idRegalato
            R.hide = .hide
            R.idAppMacc = .idAppMacc
            R.idAnimale = .idAnimale
            R.appPresoDa = .appPresoDa
        End With
        Return R
    End Function
    ''' <summary>
    ''' Shared. Builds the start DateTime of appointment _id from Data, Ora and the minute that
    ''' Planner.BoolToMinInizio takes from the row. If no row matches _id, indexing the empty result
    ''' throws to the caller, because nothing here catches it.
    ''' </summary>
    Public Shared Function returnStartDateTime(_id As Integer) As DateTime
        Dim r As DateTime
        Dim rw As DataRow
        If IsNothing(_dtAppPublic) Then
            Dim Connessione As New SQLQuery
            ' With no cache it queries the single row directly. Otherwise it picks the row from
            ' _dtAppPublic with a DataTable.Select filter.
            Dim dtd = Connessione.RestituisciDataTable("SELECT * FROM Appuntamento WHERE id='" & _id.ToString & "'")
            rw = dtd.Rows(0)
        Else
            If IsNothing(_dtAppPublic) Then
                _dtAppPublic = (New Appuntamento().AppuntamentiDT)
            End If
            rw = _dtAppPublic.Select("ID='" & _id.ToString & "'")(0)
        End If
        Dim data As Date = rw.Item("Data")
        r = New DateTime(data.Year, data.Month, data.Day, rw.Item("Ora"), CInt(Planner.BoolToMinInizio(rw)), 0)
        Return r
    End Function

    ''' <summary>
    ''' Shared. Returns the end DateTime of appointment _id, or Nothing when the cache has no such
    ''' row. It fills _dtAppPublic through AppuntamentiDT first if the cache is empty.
    ''' </summary>
    Public Shared Function returnStopDateTime(_id As Integer) As Nullable(Of DateTime)
        If IsNothing(_dtAppPublic) Then
            _dtAppPublic = New Appuntamento().AppuntamentiDT()
        End If
        Dim r As Nullable(Of DateTime)
        Dim TrovaAppPartenza As DataRow() = _dtAppPublic.Select("ID='" & _id.ToString & "'")

        If TrovaAppPartenza.Length > 0 Then
            Dim rw As DataRow = TrovaAppPartenza(0)
            Dim data As Date = rw.Item("Data")
            Dim _f As String = Planner.ReturnFineApp(rw, _dtAppPublic, True)
            ' Planner.ReturnFineApp returns text. The part before "-" is split on ":" into hour
            ' and minute; a result starting "10:45-" gives 10:45 on the appointment's date.
            Dim _fd As New DateTime(data.Year, data.Month, data.Day, _f.Split("-")(0).Split(":")(0), _f.Split("-")(0).Split(":")(1), 0)
            r = _fd
        Else
            r = Nothing
        End If

        Return r
    End Function
    ''' <summary>
    ''' Removes appointment idApp after asking the user. It warns when a completed purchase is
    ''' linked, then handles the remote calendar, machine group, Acq, AcqTr link and gift token
    ''' before deleting the row and its children. Finally it refreshes any open forms that show
    ''' appointments and closes sender when one is given.
    ''' </summary>
    Public Shared Sub EliminaAppuntamentoEAcquistiCollegti(ByVal idApp As Integer, Optional sender As Object = Nothing)
        Dim appToDelete As New Appuntamento
        appToDelete.CaricaDati(idApp)
        ' Only an appointment with a linked Acq that is not provisional shows this notice. It
        ' informs the user and does not stop the deletion.
        If appToDelete.ID_Acq > 0 And appToDelete.Provvisorio = False Then
            Dim ac As New Acq
            ac.LoadFromID(appToDelete.ID_Acq)
            MsgBox("Attenzione: L'appuntamento di cui si procede alla cancellazione è collegato con i seguenti incassi: " & vbCrLf &
                   "- ID: " & ac.ID & " del " & ac.Data.ToShortDateString & vbCrLf &
                   "Procedendo con l'operazione essi dovranno essere oggetto di una successiva procedura di appuntamento.",
                        MsgBoxStyle.Information)
        End If
        ' Any answer other than Yes leaves every record unchanged.
        Select Case MsgBox(My.Resources.editapp_04, vbYesNo + vbQuestion)
            Case MsgBoxResult.Yes
                'Fase di controllo pre-cancellazione App
                Dim idsec = appToDelete.ID
                Dim _appToDelete2 As New Appuntamento
                _appToDelete2.CaricaDati(idsec)
                ' The remote event is deleted only when the module is active, credentials exist
                ' and a googleId is stored.
                If LockPremium.moduloGoogleCalendar Then
                    If GoogleAPI.CredentialsExist Then
                        If Not _appToDelete2.googleId = String.Empty Then
                            GoogleAPI.EliminaAppuntamento(_appToDelete2.googleId)
                        End If

                    End If
                End If

                ' If this row belongs to a machine group but is not its head, the head is loaded
                ' into the same instance. From here on _appToDelete2 is the head, so the whole
                ' group goes: first the other members, then the head through the deletes below.
                ' Because CaricaDati skips null columns, fields that are null on the head keep the
                ' child's values.
                If LockPremium.moduloPlusMacchinari Then
                    If _appToDelete2.idAppMacc > 0 Then
                        If _appToDelete2.idAppMacc <> _appToDelete2.ID Then
                            idsec = _appToDelete2.idAppMacc
                            _appToDelete2.CaricaDati(idsec)
                        End If
                        _appToDelete2.EliminaAppuntamentiCollegatiMacchinario(_appToDelete2.idAppMacc)
                    End If
                End If
                ' A provisional appointment owns its Acq, which is deleted with it.
                If _appToDelete2.Provvisorio Then
                    Dim _ac As New Acq
                    _ac.Delete(_appToDelete2.ID_Acq)
                End If
                'controllo se ci sono trattamenti collegati
                If Not _appToDelete2.Provvisorio Then
                    ' For a confirmed appointment, the first AcqTr row of its Acq that points to
                    ' it is relinked to appointment 0 instead of being deleted, so the purchase
                    ' line stays.
                    Dim AcquistiAC As DataTable = New AcqTr().ReturnDtDatoAcq(_appToDelete2.ID_Acq, "")
                    For Each r As DataRow In AcquistiAC.Rows
                        If r.Item("idApp") = _appToDelete2.ID Then
                            Dim aac As New AcqTr
                            With aac
                                .CaricaDati(r.Item("ID"))
                                .AppuntamentoCollegato = New Appuntamento With {.ID = 0}
                                .edit(aac.ID, True)
                            End With
                            Exit For
                        End If
                    Next
                End If
                'controllo se è collegato a regalo
                If LockPremium.moduloRegali Then
                    ' With the gift module active, liberaToken is called with the appointment's
                    ' ID.
                    Dim rgl As New regalo
                    rgl.liberaToken(_appToDelete2.ID)
                End If
                ' Children linked through idApp are deleted first, then the row itself.
                _appToDelete2.EliminaAppuntamentiCollegati(_appToDelete2.ID)
                _appToDelete2.EliminaAppuntamento(_appToDelete2.ID)


                MsgBox(My.Resources.editapp_05, MsgBoxStyle.Information)
                ' The form refreshes and FunzioneControlloAvvClienti run after the delete, so they
                ' see the new state. The GiacenzaCliente refresh uses the client of the
                ' appointment first loaded.
                If VerificaFormAperto("Planner") Then Planner.MonthCalendar1_DateChanged()
                If VerificaFormAperto("NuovaFattura") Then NuovaFattura.ClienteCombo_SelectedIndexChanged()
                If VerificaFormAperto("GiacenzaCliente") Then GiacenzaCliente.DataGridView2_CellClick(appToDelete.Cliente)
                If ModuloAccesso.LockPremium.moduloGestioneAvvClienti Then FunzioneControlloAvvClienti(_appToDelete2.Data.Date, _appToDelete2.Operatrice.ID)
                ' Cleared again after the refresh calls, so the next reader reloads _dtAppPublic
                ' from the database.
                _dtAppPublic = Nothing
                If Not IsNothing(sender) Then
                    CType(sender, Form).Close()
                End If
        End Select
    End Sub

End Class
