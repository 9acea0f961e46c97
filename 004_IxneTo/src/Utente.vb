Option Compare Text

''' <summary>
''' Utente holds one row of the Utenti table plus its permissions. Its instance methods read and
''' write that table through a SqlClient or SqlServerCe connection chosen by serverMode, and the
''' Shared methods at the end run literal SQL through SQLQuery. Because of Option Compare Text,
''' every = and &lt;&gt; between strings in this class ignores letter case.
''' </summary>
Public Class Utente
    Public Property ID As Integer
    Public Property Nome As String
    Public Property Cognome As String
    Public Property DataNascita As Date
    Public Property Sesso As String
    Public Property Cellulare As String
    Public Property Telefono As String
    Public Property Email As String
    Public Property Indirizzo As String
    Public Property Città As String
    Public Property Provincia As String
    Public Property CAP As String
    Public Property Username As String
    Public Property Password As String
    Public Property Note As String
    Public Property CategoriaAccount As TipoDiAccount
    ''' <summary>
    ''' The Integer literal 1 is converted implicitly, so each instance starts with CodiceCentro
    ''' "1". Property initializers run before every constructor body, New(_id) included, so this
    ''' value is present even when no row is loaded.
    ''' </summary>
    Public Property CodiceCentro As String = 1
    Public Property Permessi As Permessi
    ''' <summary>
    ''' DEL, visFriendPay and hide start as False. CaricaDati overwrites them only when the matching
    ''' column is not NULL, so a NULL in the database reads back as False.
    ''' </summary>
    Public Property DEL As Boolean = False
    Public Property visFriendPay As Boolean = False
    Public Property hide As Boolean = False
    ''' <summary>
    ''' pin has no initializer and neither the parameterless constructor nor the full constructor
    ''' sets it, so it stays Nothing until a CaricaDati overload assigns it.
    ''' </summary>
    Public Property pin As String
    ''' <summary>
    ''' Joins first and last name with one space. For a default instance the result is a single
    ''' space, not an empty string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Nome & " " & Cognome
    End Function
    ''' <summary>
    ''' Every text field is set to "" rather than left Nothing, so the validation and comparisons
    ''' below see an empty value. Permessi is created with ID 0 because Me.ID was set to 0 just
    ''' above; swapping those two statements would still give 0, because an Integer defaults to 0.
    ''' ClearUtentePrincipale relies on this default state.
    ''' </summary>
    Sub New()
        Me.ID = 0
        Me.Nome = ""
        Me.Cognome = ""
        Me.DataNascita = Today.Date
        Me.Sesso = ""
        Me.Cellulare = ""
        Me.Telefono = ""
        Me.Email = ""
        Me.Indirizzo = ""
        Me.Città = ""
        Me.Provincia = ""
        Me.CAP = ""
        Me.Username = ""
        Me.Password = ""
        Me.Note = ""
        Me.CategoriaAccount = TipoDiAccount.OperatoreSenzaAccesso
        Me.CodiceCentro = 1
        Me.Permessi = New Permessi With {.ID = Me.ID}
    End Sub
    ''' <summary>
    ''' Copies the arguments one to one. ID defaults to 0 when omitted. This constructor neither
    ''' creates Permessi nor sets pin, so both remain Nothing on instances built this way.
    ''' </summary>
    Sub New(ByVal nome As String, ByVal cognome As String, datanascita As Date, ByVal sesso As String, ByVal cellulare As String, ByVal telefono As String, ByVal email As String, ByVal indirizzo As String, ByVal città As String, ByVal provincia As String, ByVal cap As String, ByVal username As String, ByVal password As String, ByVal note As String, ByVal categoria As TipoDiAccount, codicecentro As String, Optional ByVal ID As Integer = 0)
        Me.ID = ID
        Me.Nome = nome
        Me.Cognome = cognome
        Me.DataNascita = datanascita
        Me.Sesso = sesso
        Me.Cellulare = cellulare
        Me.Telefono = telefono
        Me.Email = email
        Me.Indirizzo = indirizzo
        Me.Città = città
        Me.Provincia = provincia
        Me.CAP = cap
        Me.Username = username
        Me.Password = password
        Me.Note = note
        Me.CategoriaAccount = categoria
        Me.CodiceCentro = codicecentro
    End Sub

    ''' <summary>
    ''' Loads the user by primary key through CaricaDati(id). The parameterless constructor is not
    ''' run, so if no row is found the text properties stay Nothing and only the property
    ''' initializers apply (CodiceCentro "1", flags False).
    ''' </summary>
    Sub New(ByVal _id As Integer)
        CaricaDati(_id)
    End Sub
    ''' <summary>
    ''' The members get the values 0, 1 and 2 in declaration order. The SQL in this class compares
    ''' CategoriaAccount with the literals '0' and '2', and the CASE in RestituisciDTWithIDUt maps 0
    ''' and 1 to text, so reordering or inserting members would change what the stored numbers mean.
    ''' </summary>
    Enum TipoDiAccount
        OperatoreSenzaAccesso
        OperatoreConAccesso
        Amministratore
    End Enum
    ''' <summary>
    ''' Tests the field groups in a fixed order, shows one warning for the first group that fails,
    ''' and returns False. It returns True only when every group passes. In VB, Nothing compares
    ''' equal to "", so a field left Nothing counts as empty. Or evaluates every operand, but all of
    ''' them are plain comparisons.
    ''' </summary>
    Public Function ControlloCampi() As Boolean
        Dim campoNome As String = My.Resources.utenteClass_01
        Dim campoStatoCivile As String = My.Resources.utenteClass_02
        Dim campoIndirizzo As String = My.Resources.utenteClass_03
        Dim campoCAP As String = My.Resources.utenteClass_04
        Dim campoUsername As String = My.Resources.utenteClass_05
        Dim campoCentro As String = My.Resources.utenteClass_06
        If Me.Nome = "" Or Me.Cognome = "" Then
            MsgBox(campoNome, MsgBoxStyle.Exclamation)
            Return False
        ElseIf Me.Cellulare = "" Then
            MsgBox(campoStatoCivile, MsgBoxStyle.Exclamation)
            Return False
        ElseIf Me.Indirizzo = "" Or Me.Provincia = "" Or Me.Città = "" Or Me.CAP = "" Then
            MsgBox(campoIndirizzo, MsgBoxStyle.Exclamation)
            Return False
        ElseIf Not Me.CAP.Length = 5 Then
            MsgBox(campoCAP, MsgBoxStyle.Exclamation)
            Return False
        ElseIf Me.Username = "" Or Me.Password = "" Then
            MsgBox(campoUsername, MsgBoxStyle.Exclamation)
            Return False
        ElseIf Me.CodiceCentro = "" Then
            MsgBox(campoCentro, MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' This is a lighter variant of ControlloCampi. Trim makes whitespace-only values count as
    ''' empty, and there is no Username/Password group, so it fits records that have no login data.
    ''' The same resource messages are shown for the groups it shares.
    ''' </summary>
    Public Function ControlloParziale() As Boolean
        Dim campoNome As String = My.Resources.utenteClass_01
        Dim campoStatoCivile As String = My.Resources.utenteClass_02
        Dim campoIndirizzo As String = My.Resources.utenteClass_03
        Dim campoCAP As String = My.Resources.utenteClass_04
        Dim campoUsername As String = My.Resources.utenteClass_05
        Dim campoCentro As String = My.Resources.utenteClass_06
        If Trim(Me.Nome) = "" Or Trim(Me.Cognome) = "" Then
            MsgBox(campoNome, MsgBoxStyle.Exclamation)
            Return False
        ElseIf Trim(Me.Cellulare) = "" Then
            MsgBox(campoStatoCivile, MsgBoxStyle.Exclamation)
            Return False
        ElseIf Trim(Me.Indirizzo) = "" Or Trim(Me.Provincia) = "" Or Trim(Me.Città) = "" Or Trim(Me.CAP) = "" Then
            MsgBox(campoIndirizzo, MsgBoxStyle.Exclamation)
            Return False
        ElseIf Not Me.CAP.Length = 5 Then
            MsgBox(campoCAP, MsgBoxStyle.Exclamation)
            Return False
        ElseIf Me.CodiceCentro = "" Then
            MsgBox(campoCentro, MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns True, after a warning, when any non-deleted row already has this Username. It
    ''' returns False when there is no match and also when the query throws. With no As clause the
    ''' result is an Object holding a Boolean. Unlike CheckUserExist, it also counts category-0
    ''' accounts and excludes no ID, so a user's own row counts as a match.
    ''' </summary>
    Public Function ControllaEsistenzaUtente()
        Dim campoNomeGiaEsistente As String = My.Resources.utenteClass_07
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface

        Try
            ' Every instance method repeats this provider choice. With serverMode on, it uses
            ' SqlClient with a connection string built from the server globals. Otherwise it uses
            ' SqlServerCe with the connection string of ModuloAccesso.Conn. An exception here is
            ' handed to Stack.CatchError and execution continues to Conn.CreateCommand.
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try

        ' DEL is stored and compared as the text 'False' or 'True' in every query of this class,
        ' so new queries must use the same literal form.
        Dim testoSql As String = "SELECT COUNT(*) AS NUMERO FROM Utenti WHERE Username=@Param1 AND DEL = 'False'"
        ' Replacing comm with Conn.CreateCommand gives a command of the same provider as the
        ' connection. Only the adapter from the block above is used later. Each CreaParameter call
        ' receives this comm, so parameters are added only after this assignment.
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        Try
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", Me.Username, comm))
            Dim dt As DataTable = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
            ' COUNT(*) always yields exactly one row, so Rows(0) exists whenever the query
            ' succeeds. The comparison with 0 is late-bound on the boxed count.
            If dt.Rows(0).Item(0) > 0 Then
                MsgBox(campoNomeGiaEsistente, MsgBoxStyle.Exclamation)
                Return True
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Inserts the current property values as a new row. ID and pin are not in the column list, and
    ''' DEL is written as the literal 'False'. Me.ID is not changed by the insert. Pass message
    ''' False to suppress the confirmation box.
    ''' </summary>
    Public Sub AggiungiUtenteDB(Optional message As Boolean = True)
        Dim utente_aggiunto As String = My.Resources.utenteClass_08
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface

        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try

        ' The column list and the VALUES list are positional. Parameters 1 to 16 follow the
        ' property order used below, and DEL sits between @Param16 and @visFriendPay as a literal,
        ' so adding a column means editing both lists in step.
        Dim testoSql As String = "INSERT INTO Utenti (Nome,Cognome,DataNascita,Sesso,Cellulare,Telefono,Email,Indirizzo,Città,Provincia,CAP,Username,Pass,Note,CategoriaAccount, CodiceCentro,DEL,visFriendPay,hide) " &
                "VALUES (@Param1,@Param2,@Param3,@Param4,@Param5,@Param6,@Param7,@Param8,@Param9,@Param10,@Param11,@Param12,@Param13,@Param14,@Param15,@Param16,'False',@visFriendPay,@h)"

        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text


        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", Me.Nome, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param2", Me.Cognome, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param3", Me.DataNascita, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param4", Me.Sesso, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param5", Me.Cellulare, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param6", Me.Telefono, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param7", Me.Email, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param8", Me.Indirizzo, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param9", Me.Città, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param10", Me.Provincia, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param11", Me.CAP, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param12", Me.Username, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param13", Me.Password, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param14", Me.Note, comm))
        ' CInt stores the enum as 0, 1 or 2, the same numbers that Login and the listing queries
        ' compare against.
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param15", CInt(Me.CategoriaAccount), comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param16", Me.CodiceCentro, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@visFriendPay", Me.visFriendPay, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@h", Me.hide, comm))
        Try
            ' The confirmation appears only after EseguiNonQuery returns. On failure the exception
            ' goes to CatchError and the Sub returns normally in both cases.
            db.EseguiNonQuery(comm)
            If message Then
                MsgBox(utente_aggiunto, MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        Finally
            ' The Finally block resets dtPublic._dtOpPublic to Nothing after every attempt,
            ' whether it succeeded or failed. Every instance method here that writes to Utenti
            ' does the same.
            dtPublic._dtOpPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Removes the row physically, using the id argument rather than Me.ID. The message is shown on
    ''' every success because there is no flag to silence it. EliminaLogicoUtenteDB instead keeps
    ''' the row and marks it.
    ''' </summary>
    Public Sub EliminaUtenteDB(id As Integer)
        Dim utente_eliminato As String = My.Resources.utenteClass_09
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface

        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        Dim testoSql As String = "DELETE FROM Utenti WHERE ID =@Param1"

        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        Try
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", id, comm))
            db.EseguiNonQuery(comm)
            MsgBox(utente_eliminato, MsgBoxStyle.Information)
        Catch ex As Exception
            Stack.CatchError(ex)
        Finally
            dtPublic._dtOpPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Soft delete: sets DEL to 'True' and DataEl to the server's current date and time. The row
    ''' stays visible to the queries that ignore DEL (RestituisciDTall,
    ''' RestituisciDTOperatriciAncheEliminate) and to the date-aware
    ''' RestituisciDTOperatriciAncheEliminateData.
    ''' </summary>
    Public Sub EliminaLogicoUtenteDB(id As Integer, Optional msg As Boolean = True)
        Dim utente_eliminato As String = My.Resources.utenteClass_09
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface

        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        Dim testoSql As String = "UPDATE Utenti SET DEL='True', DataEl= GETDATE() WHERE ID =@Param1"

        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        Try
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", id, comm))

            db.EseguiNonQuery(comm)
            If msg Then
                MsgBox(utente_eliminato, MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        Finally
            dtPublic._dtOpPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Same soft delete, but DataEl is left as it was and no message is shown. A row deleted this
    ''' way without an earlier DataEl is exactly what RestituisciDTOpEliminatiSenzaDataEl returns
    ''' and AllineaDataEliminazione later dates.
    ''' </summary>
    Public Sub EliminaLogicoUtenteDBwithoutDate(id As Integer)
        Dim utente_eliminato As String = My.Resources.utenteClass_09
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface

        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        Dim testoSql As String = "UPDATE Utenti SET DEL='True' WHERE ID =@Param1"

        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        Try
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", id, comm))

            db.EseguiNonQuery(comm)
        Catch ex As Exception
            Stack.CatchError(ex)
        Finally
            dtPublic._dtOpPublic = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites the editable columns of row id with the current properties. DEL, hide, pin and
    ''' DataEl are not in the SET list, so they keep their stored values. The id argument decides
    ''' the target row, not Me.ID. compMex defaults to False, so the update is silent unless asked.
    ''' </summary>
    Public Sub ModUtente(id As Integer, Optional compMex As Boolean = False)
        Dim utente_modificato As String = My.Resources.utenteClass_10
        Dim modificare_riapri_modifiche As String = My.Resources.utenteClass_11
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface

        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        ' Each @ParamN in this text has a CreaParameter call with the same name below. The
        ' numbering does not follow the SET order: @Param16 carries the id for the WHERE clause
        ' and @Param17 carries CodiceCentro.
        Dim testoSql As String = "UPDATE Utenti SET Nome = @Param1, Cognome =@Param2, " &
                    "DataNascita =@Param3, Sesso =@Param4, Cellulare =@Param5, " &
                    "Telefono = @Param6, Email =@Param7, Indirizzo =@Param8, " &
                    "Città =@Param9, Provincia = @Param10, CAP =@Param11, " &
                    "Pass =@Param13, Note =@Param14, CategoriaAccount =@Param15, " &
                    "Username =@Param12, CodiceCentro =@Param17,visFriendPay=@visFriendPay WHERE ID=@Param16"

        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        Try
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", Me.Nome, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param2", Me.Cognome, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param3", Me.DataNascita, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param4", Me.Sesso, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param5", Me.Cellulare, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param6", Me.Telefono, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param7", Me.Email, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param8", Me.Indirizzo, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param9", Me.Città, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param10", Me.Provincia, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param11", Me.CAP, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param12", Me.Username, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param13", Me.Password, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param14", Me.Note, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param15", CInt(Me.CategoriaAccount), comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param16", id, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param17", Me.CodiceCentro, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@visFriendPay", Me.visFriendPay, comm))
            db.EseguiNonQuery(comm)
            If compMex Then
                MsgBox(utente_modificato & vbCrLf & modificare_riapri_modifiche, MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        Finally
            dtPublic._dtOpPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Runs SELECT * by ID and copies row 0 into this instance. If no row exists, Rows(0) throws,
    ''' CatchError handles it, and the properties keep their previous values. This overload reads
    ''' the CategoriaAccount and Note columns, unlike the DataRow overload.
    ''' </summary>
    Public Sub CaricaDati(id As Integer)
        Dim dt As New DataTable
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface

        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try

        Dim testoSql As String = "SELECT Utenti.* FROM Utenti WHERE ID = @Param1"

        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text

        ' The parameter is added outside the Try below, which covers only the query and the field
        ' assignments.
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", id, comm))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
            Dim row As DataRow = dt.Rows(0)

            ' Fields are assigned in this order. Only Username, DEL, visFriendPay, hide and pin
            ' are checked for NULL. A DBNull in any other column raises a conversion exception
            ' that the Catch handles, and every field after it keeps its earlier value.
            Me.ID = row("ID")
            Me.Nome = row("Nome")
            Me.Cognome = row("Cognome")
            Me.DataNascita = row("DataNascita")
            Me.Sesso = row("Sesso")
            Me.Cellulare = row("Cellulare")
            Me.Telefono = row("Telefono")
            Me.Email = row("Email")
            Me.Indirizzo = row("Indirizzo")
            Me.Città = row("Città")
            Me.Provincia = row("Provincia")
            Me.CAP = row("CAP")
            Me.Password = row("Pass")
            Me.Note = row("Note")
            ' The stored integer converts implicitly to TipoDiAccount. A value outside 0 to 2 is
            ' accepted, because enum conversion does not check the range.
            Me.CategoriaAccount = row("CategoriaAccount")
            If Not IsDBNull(row("Username")) Then
                Me.Username = row("Username")
            End If
            Me.CodiceCentro = row("CodiceCentro")
            If Not IsDBNull(row("DEL")) Then
                Me.DEL = row("DEL")
            End If
            If Not IsDBNull(row("visFriendPay")) Then
                Me.visFriendPay = row("visFriendPay")
            End If
            If Not IsDBNull(row("hide")) Then
                Me.hide = row("hide")
            End If
            ' A NULL pin becomes String.Empty, so pin is never Nothing after a successful load.
            ' Since ModificaPin writes NULL for an empty value, "" and NULL read back the same.
            Me.pin = If(IsDBNull(row("pin")), String.Empty, row("pin"))
            ' Permessi receives a new Utente that holds only the ID; that Utente comes from the
            ' parameterless constructor, so its other fields are defaults. LoadFromID then runs
            ' with the same ID. The object has to exist before LoadFromID is called on it.
            Me.Permessi = New Permessi With {.Utente = New Utente With {.ID = row("ID")}}
            Me.Permessi.LoadFromID(row("ID"))
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the instance from a row the caller already fetched, without running a query. It reads
    ''' CatAcc instead of CategoriaAccount and does not read Note. That matches the column list of
    ''' RestituisciDTOperatriciAncheEliminate, which aliases CategoriaAccount AS CatAcc. A row from
    ''' a SELECT Utenti.* query has no CatAcc column and fails at that assignment.
    ''' </summary>
    Public Sub CaricaDati(row As DataRow, Optional caricaPermessi As Boolean = True)
        Try
            Me.ID = row("ID")
            Me.Nome = row("Nome")
            Me.Cognome = row("Cognome")
            Me.DataNascita = row("DataNascita")
            Me.Sesso = row("Sesso")
            Me.Cellulare = row("Cellulare")
            Me.Telefono = row("Telefono")
            Me.Email = row("Email")
            Me.Indirizzo = row("Indirizzo")
            Me.Città = row("Città")
            Me.Provincia = row("Provincia")
            Me.CAP = row("CAP")
            Me.Password = row("Pass")
            Me.CategoriaAccount = row("CatAcc")
            If Not IsDBNull(row("Username")) Then
                Me.Username = row("Username")
            End If
            Me.CodiceCentro = row("CodiceCentro")
            If Not IsDBNull(row("DEL")) Then
                Me.DEL = row("DEL")
            End If
            If Not IsDBNull(row("visFriendPay")) Then
                Me.visFriendPay = row("visFriendPay")
            End If
            If Not IsDBNull(row("hide")) Then
                ' The column is looked up as "hide" while RestituisciDTOperatriciAncheEliminate
                ' selects Hide. DataRow lookup by name falls back to a case-insensitive match when
                ' only one column fits.
                Me.hide = row("hide")
            End If
            Me.pin = If(IsDBNull(row("pin")), String.Empty, row("pin"))
            Me.Permessi = New Permessi With {.Utente = New Utente With {.ID = row("ID")}}
            ' Passing caricaPermessi False skips LoadFromID, so Permessi holds only the ID. This
            ' avoids one permission query per row when many rows are loaded.
            If caricaPermessi Then
                Me.Permessi.LoadFromID(row("ID"))
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
    End Sub
    'LOGIN UTENTE
    Public Function Login(Username As String, Password As String, Optional Message As Boolean = True) As Boolean
        ' Looks up the account by username among rows that are not deleted and whose category
        ' allows login. On a match it fills the global UtenteLoggato rather than Me, loads that
        ' user's permissions and centre, and returns True. A wrong or unknown credential returns
        ' False, with an optional message.
        Dim dt As New DataTable
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface

        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try

        ' CategoriaAccount <> '0' excludes OperatoreSenzaAccesso, so those accounts cannot log in
        ' even with the correct password.
        Dim testoSql As String = "SELECT Utenti.* FROM Utenti WHERE Username = @Param1 AND DEL='False' AND CategoriaAccount <> '0'"
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", Username, comm))
        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
            If dt.Rows.Count > 0 Then
                Dim row As DataRow = dt.Rows(0)
                ' The password is compared ordinally, so case and every character must match. The
                ' username uses <>, which ignores case under Option Compare Text, so "ADMIN" typed
                ' for a stored "admin" passes. Only the first returned row is checked.
                If Not String.Equals(row("Pass").ToString, Password, StringComparison.Ordinal) Or row("Username").ToString <> Username Then
                    Dim errore_credenziali As String = My.Resources.utenteClass_12
                    If Message Then
                        MsgBox(errore_credenziali, MsgBoxStyle.Exclamation)
                    End If
                    Return False
                Else
                    ' Fields are copied one by one with Convert.ToString, which turns DBNull into
                    ' "". The text fields of UtenteLoggato therefore never hold DBNull.
                    ' DataNascita keeps its previous value when the column is NULL.
                    UtenteLoggato.ID = row("ID")
                    UtenteLoggato.Nome = Convert.ToString(row.Item("Nome"))
                    UtenteLoggato.Cognome = Convert.ToString(row.Item("Cognome"))
                    If Not IsDBNull(row.Item("DataNascita")) Then
                        UtenteLoggato.DataNascita = Convert.ToDateTime(row.Item("DataNascita"))
                    End If
                    UtenteLoggato.Sesso = Convert.ToString(row.Item("Sesso"))
                    UtenteLoggato.Cellulare = Convert.ToString(row.Item("Cellulare"))
                    UtenteLoggato.Telefono = Convert.ToString(row.Item("Telefono"))
                    UtenteLoggato.Email = Convert.ToString(row.Item("Email"))
                    UtenteLoggato.Indirizzo = Convert.ToString(row.Item("Indirizzo"))
                    UtenteLoggato.Città = Convert.ToString(row.Item("Città"))
                    UtenteLoggato.Provincia = Convert.ToString(row.Item("Provincia"))
                    UtenteLoggato.CAP = Convert.ToString(row.Item("CAP"))
                    UtenteLoggato.Password = Convert.ToString(row.Item("Pass"))
                    UtenteLoggato.Note = Convert.ToString(row.Item("Note"))
                    ' Convert.ToString yields text such as "1", which converts implicitly to the
                    ' enum value 1, OperatoreConAccesso.
                    UtenteLoggato.CategoriaAccount = Convert.ToString(row.Item("CategoriaAccount"))
                    UtenteLoggato.Username = Convert.ToString(row.Item("Username"))
                    UtenteLoggato.CodiceCentro = Convert.ToString(row.Item("CodiceCentro"))
                    ' A new Permessi holding only the ID is created first, so that LoadFromID
                    ' below has an object to fill.
                    UtenteLoggato.Permessi = New Permessi With {.Utente = New Utente With {.ID = row.Item("ID")}}
                    If Not IsDBNull(row.Item("visFriendPay")) Then
                        UtenteLoggato.visFriendPay = row.Item("visFriendPay")
                    End If
                    If Not IsDBNull(row.Item("hide")) Then
                        Me.hide = row.Item("hide")
                    End If
                    ' Permissions load first. The centre then loads last from the CodiceCentro
                    ' value just copied, so CentroUtente always matches the user who just logged
                    ' in.
                    UtenteLoggato.Permessi.LoadFromID(UtenteLoggato.ID)
                    CentroUtente.CaricaDati(UtenteLoggato.CodiceCentro)
                End If
            Else
                Dim errore_credenziali As String = My.Resources.utenteClass_12
                ' The override matches only the exact culture names "en", "es", "fr" and "de". Any
                ' other name, region-specific ones such as "en-US" included, keeps the resource
                ' text read just above.
                Select Case Threading.Thread.CurrentThread.CurrentCulture.Name
                    Case "en"
                        errore_credenziali = "Incorrect username or password!"
                    Case "es"
                        errore_credenziali = "Nombre de usuario o contraseña incorrectos!"
                    Case "fr"
                        errore_credenziali = "Nom d'utilisateur ou mot de passe incorrect!"
                    Case "de"
                        errore_credenziali = "Benutzername oder Passwort falsch!"
                End Select
                If Message Then
                    MsgBox(errore_credenziali, MsgBoxStyle.Exclamation)
                End If
                Return False
            End If
        Catch ex As Exception
            ' An exception also yields False, the same result as a rejected login.
            Stack.CatchError(ex)
            Return False
        End Try
        ' Reached only through the branch that filled UtenteLoggato, because both rejection paths
        ' return False earlier.
        Return True
    End Function
    ''' <summary>
    ''' Replaces the global with a new default Utente (ID 0, empty text, OperatoreSenzaAccesso,
    ''' CodiceCentro "1") instead of clearing the existing object. References held elsewhere to the
    ''' old instance keep the old data.
    ''' </summary>
    Public Sub ClearUtentePrincipale()
        Dim utenteTemp As New Utente
        UtenteLoggato = utenteTemp
    End Sub
    ''' <summary>
    ''' Counts users that are not deleted across every centre, since there is no CodiceCentro
    ''' filter. The result is 0 when the query fails or returns Nothing. Its Finally block resets
    ''' dtPublic._dtCategoriePublic, not _dtOpPublic.
    ''' </summary>
    Public Function NUtenti() As Integer
        Dim n As Integer
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        Dim testoSql As String = "SELECT COUNT(*) AS N FROM Utenti WHERE DEL = 'False'"
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        Try
            Dim dt As DataTable = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
            If Not IsNothing(dt) Then
                ' The COUNT value is converted late-bound to Integer, and the single result row is
                ' always present when dt exists.
                n = dt.Rows(0).Item(0)
            End If

        Catch ex As Exception
            Stack.CatchError(ex)
        Finally
            dtPublic._dtCategoriePublic = Nothing
        End Try
        Return n
    End Function
    ''' <summary>
    ''' Returns the active users of this instance's centre (Me.CodiceCentro, not the logged-in
    ''' user's centre), with a reduced set of display columns that includes pin. If the query fails,
    ''' the empty DataTable created above is returned.
    ''' </summary>
    Public Function RestituisciDT() As DataTable
        Dim dt As New DataTable
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try

        Dim testoSql As String = "SELECT Nome, Cognome, DataNascita, Cellulare, Telefono, Email, Indirizzo, Città, Provincia, CategoriaAccount, ID, pin FROM Utenti WHERE CodiceCentro=@Centro AND DEL='False'"
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", Me.CodiceCentro, comm))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        For Each riga As DataRow In dt.Rows
            ' Each CategoriaAccount cell is rewritten with its value cast to TipoDiAccount. The VB
            ' enum cast never fails for an integral value outside 0 to 2.
            riga("CategoriaAccount") = CType(riga("CategoriaAccount"), Utente.TipoDiAccount)
        Next
        Return dt

    End Function
    ''' <summary>
    ''' Uses the same centre filter on Me.CodiceCentro, but returns every column and includes
    ''' soft-deleted rows because DEL is not tested.
    ''' </summary>
    Public Function RestituisciDTall() As DataTable
        Dim dt As New DataTable
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try

        Dim testoSql As String = "SELECT Utenti.* FROM Utenti WHERE CodiceCentro=@Centro"
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", Me.CodiceCentro, comm))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        For Each riga As DataRow In dt.Rows
            riga("CategoriaAccount") = CType(riga("CategoriaAccount"), Utente.TipoDiAccount)
        Next
        Return dt

    End Function
    ''' <summary>
    ''' Returns the active users of the logged-in centre, plus administrators ('2') of any centre,
    ''' that no Trattamento row points to. The LEFT JOIN with idUt IS NULL keeps users that have no
    ''' such row, and the '' alternative also admits rows whose idUt is empty. The CASE gives 0 and
    ''' 1 their own labels and shows 2, or any other value, as 'Amministratore'.
    ''' </summary>
    Public Function RestituisciDTWithIDUt() As DataTable
        Dim dt As New DataTable
        Dim testoSql As String = "SELECT DISTINCT Utenti.Cognome, Utenti.Nome,  Utenti.DataNascita, Utenti.Cellulare, Utenti.Email, Utenti.ID, Trattamento.idUt, CASE Utenti.CategoriaAccount WHEN 0 THEN 'Operatore senza accesso' WHEN 1 THEN 'Operatore con accesso' ELSE 'Amministratore' END AS Categoria, Utenti.pin FROM Utenti " & vbCrLf &
            "            LEFT OUTER JOIN Trattamento ON Trattamento.idUt = Utenti.ID WHERE (Utenti.CodiceCentro = @Centro OR CategoriaAccount='2') AND Utenti.DEL='False' AND (Trattamento.idUt IS NULL or Trattamento.idUt = '') ORDER BY Trattamento.idUt, Utenti.Nome ASC, Utenti.Cognome ASC"

        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        ' The centre comes from UtenteLoggato, so this and the following listing methods depend on
        ' Login having filled that global first.
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", UtenteLoggato.CodiceCentro, comm))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns the active non-administrators of the logged-in centre, with NAME built as "Nome
    ''' Cognome". A user matched by several Trattamento rows appears once, because idUt then equals
    ''' the user's ID and DISTINCT merges the identical rows. In SQL Server, NULLs sort first in
    ''' ascending order, so unlinked users come before linked ones, and each group is ordered by
    ''' name.
    ''' </summary>
    Public Function RestituisciDTOperatrici() As DataTable
        Dim dt As New DataTable
        Dim testoSql As String = "SELECT DISTINCT Utenti.Nome + ' ' + Utenti.Cognome AS NAME, Utenti.Nome, Utenti.Cognome, Utenti.DataNascita, Utenti.Cellulare, Utenti.Telefono, Utenti.Email, Utenti.Indirizzo, Utenti.Città, Utenti.Provincia, Utenti.CategoriaAccount, Utenti.ID, Trattamento.idUt, Utenti.pin FROM Utenti LEFT OUTER JOIN Trattamento ON Trattamento.idUt = Utenti.ID WHERE (Utenti.CodiceCentro = @Centro) AND (Utenti.CategoriaAccount <> 2) AND Utenti.DEL='False' ORDER BY Trattamento.idUt, Utenti.Nome ASC, Utenti.Cognome ASC"
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", UtenteLoggato.CodiceCentro, comm))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        For Each riga As DataRow In dt.Rows
            riga("CategoriaAccount") = CType(riga("CategoriaAccount"), Utente.TipoDiAccount)
        Next
        Return dt

    End Function

    ''' <summary>
    ''' Like RestituisciDTOperatrici, but soft-deleted users are included and the select list
    ''' carries every column CaricaDati(row) reads, including the CatAcc alias and pin. Rows from
    ''' this table can therefore be passed straight to that overload.
    ''' </summary>
    Public Function RestituisciDTOperatriciAncheEliminate() As DataTable
        Dim dt As New DataTable
        Dim testoSql As String = "SELECT DISTINCT Utenti.Nome, Utenti.Cognome, Utenti.DataNascita, Utenti.Cellulare, Utenti.Telefono, Utenti.Email, Utenti.Indirizzo, Utenti.Città, Utenti.Provincia, Utenti.CategoriaAccount, Utenti.ID, Trattamento.idUt, Utenti.DEL, Utenti.Username, Utenti.Pass, Utenti.Sesso, Utenti.CAP, Utenti.CategoriaAccount, Utenti.CodiceCentro, Utenti.CodiceCentro, Utenti.visFriendPay, Utenti.Hide, Utenti.CategoriaAccount AS CatAcc, Utenti.pin FROM Utenti LEFT OUTER JOIN Trattamento ON Trattamento.idUt = Utenti.ID WHERE (Utenti.CodiceCentro = @Centro) AND (Utenti.CategoriaAccount <> 2) ORDER BY Trattamento.idUt, Utenti.Nome, Utenti.Cognome"
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", UtenteLoggato.CodiceCentro, comm))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        For Each riga As DataRow In dt.Rows
            riga("CategoriaAccount") = CType(riga("CategoriaAccount"), Utente.TipoDiAccount)
        Next
        Return dt
    End Function
    ''' <summary>
    ''' Lists the users of a reference day. AND binds tighter than OR, so the WHERE clause means:
    ''' non-administrators of the centre that are active, OR non-administrators of the centre that
    ''' are deleted with a DataEl day later than the DateRif day. Rows with a NULL DataEl fail the
    ''' second test.
    ''' </summary>
    Public Function RestituisciDTOperatriciAncheEliminateData(DateRif As Date) As DataTable
        Dim dt As New DataTable
        ' dateadd(d, 0, datediff(d, 0, x)) truncates x to midnight, so only calendar days are
        ' compared. With DateRif on day D, a user whose DataEl is 18:00 on D is excluded (D is not
        ' after D), while a DataEl on D+1 is included.
        Dim testoSql As String = "Select DISTINCT Utenti.Nome, Utenti.Cognome, Utenti.DataNascita, Utenti.Cellulare, Utenti.Telefono, Utenti.Email, Utenti.Indirizzo, Utenti.Città, Utenti.Provincia, Utenti.CategoriaAccount, Utenti.ID, Trattamento.idUt, Utenti.DEL, Utenti.hide, Utenti.DataEl, Utenti.pin FROM Utenti LEFT OUTER JOIN Trattamento On Trattamento.idUt = Utenti.ID WHERE (Utenti.CodiceCentro = @Centro) And (Utenti.CategoriaAccount <> 2) And (Utenti.DEL = 'False') OR (Utenti.CodiceCentro = @Centro) AND (Utenti.CategoriaAccount <> 2) AND (Utenti.DEL = 'True') AND (dateadd(d, 0, datediff(d, 0, Utenti.DataEl)) > dateadd(d, 0, datediff(d, 0, @datal))  ) ORDER BY Trattamento.idUt, Utenti.Nome, Utenti.Cognome"
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", UtenteLoggato.CodiceCentro, comm))
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@datal", DateRif, comm))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        For Each riga As DataRow In dt.Rows
            riga("CategoriaAccount") = CType(riga("CategoriaAccount"), Utente.TipoDiAccount)
        Next
        Return dt
    End Function

    Public Function RestituisciDTOpMacch() As DataTable
        Dim dt As New DataTable
        Dim testoSql As String = "SELECT DISTINCT Utenti.Cognome, Utenti.Nome,  Utenti.DataNascita, Utenti.Cellulare, Utenti.Email, Utenti.ID, Trattamento.idUt FROM Utenti LEFT OUTER JOIN Trattamento ON Trattamento.idUt = Utenti.ID WHERE Utenti.DEL='False' AND Utenti.hide='False' AND (Trattamento.idUt <> '') ORDER BY Trattamento.idUt, Utenti.Nome ASC, Utenti.Cognome ASC"
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", UtenteLoggato.CodiceCentro, comm))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        Return dt
    End Function
    Public Function RestituisciDTPersone() As DataTable
        Dim dt As New DataTable
        Dim testoSql As String = "SELECT     Utenti.ID, Utenti.Nome + ' ' + Utenti.Cognome AS NAME FROM         Utenti LEFT OUTER JOIN Macchinario ON Macchinario.idUt = Utenti.ID LEFT OUTER JOIN Trattamento ON Trattamento.idUt = Utenti.ID WHERE     (Utenti.CodiceCentro = @Centro) AND (Utenti.CategoriaAccount <> 2) AND (Utenti.DEL = 'False') AND (Trattamento.idUt IS NULL) ORDER BY NAME"
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", UtenteLoggato.CodiceCentro, comm))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Gives each soft-deleted user of the logged-in centre that lacks a DataEl the day after their
    ''' latest appointment. Users with no appointments keep a NULL DataEl. All appointments are
    ''' loaded once through Appuntamento.DataTableAll and then filtered in memory for each user.
    ''' </summary>
    Public Sub AllineaDataEliminazione()
        Dim dtOp As DataTable = RestituisciDTOpEliminatiSenzaDataEl()
        Dim dtApp As DataTable = New Appuntamento().DataTableAll()
        For Each drO As DataRow In dtOp.Rows
            ' The filter text looks like "Operatrice=7", a numeric comparison on the Operatrice
            ' column of the in-memory table.
            Dim drows() As DataRow = dtApp.Select("Operatrice=" & drO("ID"))
            If drows.Length > 0 Then
                ' Clone copies only the schema, and ImportRow copies the matching rows. This gives
                ' a separate table whose DefaultView can be sorted without touching dtApp.
                Dim dtAppT As DataTable = dtApp.Clone
                For Each dr As DataRow In drows
                    dtAppT.ImportRow(dr)
                Next
                ' The view is sorted ascending by Data and then Ora, so its last row carries the
                ' latest Data. Only the date part of that row is used below, so the Ora and Min
                ' columns decide which same-day row comes last but never change the resulting
                ' date.
                dtAppT.DefaultView.Sort = "Data ASC, Ora ASC, Min1 DESC, Min2 DESC, Min3 DESC, Min4 DESC, Min5 DESC, Min6 DESC, Min7 DESC, Min8 DESC, Min9 DESC, Min10 DESC, Min11 DESC, Min12 DESC"
                Dim d As Date = CDate(dtAppT.DefaultView(dtAppT.DefaultView.Count - 1).Item("Data")).Date
                ' If the last appointment falls on day D, DataEl becomes D+1.
                ' RestituisciDTOperatriciAncheEliminateData with DateRif D then still lists the
                ' user, because D+1 is after D, but a DateRif of D+1 or later does not.
                updateDatael(CInt(drO("ID")), DateAdd(DateInterval.Day, 1, d))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the soft-deleted users of the logged-in centre whose DataEl is still NULL; this is
    ''' the input that AllineaDataEliminazione processes.
    ''' </summary>
    Public Function RestituisciDTOpEliminatiSenzaDataEl() As DataTable
        Dim dt As New DataTable
        Dim testoSql As String = "SELECT Utenti.* FROM Utenti  WHERE (DataEl IS NULL) AND (Utenti.CodiceCentro = @Centro) AND Utenti.DEL='True'"
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text
        comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", UtenteLoggato.CodiceCentro, comm))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(comm, adapter)
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try
        For Each riga As DataRow In dt.Rows
            riga("CategoriaAccount") = CType(riga("CategoriaAccount"), Utente.TipoDiAccount)
        Next
        Return dt
    End Function
    ''' <summary>
    ''' Sets DataEl for a single id through parameters. Like the other instance write methods, it
    ''' resets _dtOpPublic in its Finally block.
    ''' </summary>
    Public Sub updateDatael(id As Integer, data As Date)
        Dim testoSql As String = "UPDATE Utenti SET DataEl = @data WHERE ID=@id"
        Dim Conn As IDbConnection
        Dim comm As IDbCommand
        Dim adapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode Then
                Conn = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                comm = New SqlClient.SqlCommand
                adapter = New SqlClient.SqlDataAdapter
            Else
                Conn = New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
                comm = New SqlServerCe.SqlCeCommand
                adapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            Stack.CatchError(ex)
        End Try

        comm = Conn.CreateCommand()
        comm.CommandText = testoSql
        comm.CommandType = CommandType.Text

        Try
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@id", id, comm))
            comm.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@data", data, comm))
            db.EseguiNonQuery(comm)
        Catch ex As Exception
            Stack.CatchError(ex)
        Finally
            dtPublic._dtOpPublic = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Runs through SQLQuery without parameters and returns the id of the first non-deleted
    ''' administrator the database returns, or 0 when there is none. The query has no ORDER BY, so
    ''' with several administrators it does not fix which id comes back.
    ''' </summary>
    Public Shared Function restituisciIDOpAdmin() As Integer
        Dim q As New SQLQuery
        Dim dt As DataTable = q.RestituisciDataTable("select id from Utenti where CategoriaAccount='2' and DEL ='False'")
        If dt.Rows.Count > 0 Then
            Return dt.Rows(0).Item(0)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns True when an active account with a login category (not '0') already uses this
    ''' username. An _idBypass above 0 adds ID &lt;&gt; bypass, so a user being edited does not
    ''' match its own row; 0 or a negative value applies no exclusion.
    ''' </summary>
    Public Shared Function CheckUserExist(_usr As String, Optional _idBypass As Integer = 0) As Boolean
        Dim q As New SQLQuery
        Dim strAddionalBypass As String = String.Empty
        If _idBypass > 0 Then strAddionalBypass = " AND ID <> '" & _idBypass.ToString & "'"
        ' Replace doubles each single quote so the value stays inside the SQL literal: the input
        ' ab'c is sent as 'ab''c'. Under Option Compare Text the Replace call itself is
        ' case-insensitive, which does not affect a quote character.
        Dim dt As DataTable = q.RestituisciDataTable("select id from Utenti where [CategoriaAccount] <> '0' AND [username]='" & Replace(_usr, "'", "''") & "' and DEL ='False'" & strAddionalBypass)
        If dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the id of the first active user whose pin equals the argument, or 0 when there is
    ''' none; with no As clause, the result is an Object. ModificaPin stores an empty pin as NULL,
    ''' and pin='' never matches a NULL, so an empty argument finds no user with a cleared pin.
    ''' </summary>
    Public Shared Function getIdFromPin(_pin As String)
        Dim q As SQLQuery = New SQLQuery()
        Dim dt As DataTable = q.RestituisciDataTable("select * from utenti where pin='" & Replace(_pin, "'", "''") & "' and del='False'")
        If dt.Rows.Count > 0 Then
            Return dt.Rows(0).Item("id")
        Else
            Return 0
        End If
    End Function

    Public Shared Sub ModificaPin(_id As Integer, Optional val As String = "")
        Dim q As New SQLQuery
        ' An empty val writes NULL, and any other value is quoted with its single quotes doubled.
        ' _id is written inside quotes as text. This Shared method does not reset
        ' dtPublic._dtOpPublic, unlike the instance write methods.
        q.EseguiNonQuery("update Utenti set pin=" & If(val = "", "NULL", "'" & Replace(val, "'", "''") & "'") & " where id='" & _id.ToString & "'")
    End Sub

    ''' <summary>
    ''' Uses the same active-user and pin filter as getIdFromPin but returns only whether a row
    ''' exists, so a caller can test a pin before assigning it with ModificaPin.
    ''' </summary>
    Public Shared Function PinExist(_pin As String) As Boolean
        Dim q As New SQLQuery
        Dim dt As DataTable = q.RestituisciDataTable("select * from Utenti where del='False' and pin='" & Replace(_pin.ToString, "'", "''") & "'")
        If dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
