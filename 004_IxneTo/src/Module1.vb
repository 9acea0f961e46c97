Option Compare Text

Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms

Module Module1
    ''' <summary>
    ''' Full path of the live database file. The default under roaming application data is replaced
    ''' at the start of Main by Conn.DataSource, and USB mode can replace it again. ImportaDati
    ''' reads the old rows from this file, Main backs it up and replaces it, and updateDBVersion
    ''' writes into it after that replacement.
    ''' </summary>
    Private FileDBExist As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\IxneTo\IxneTo.sdf"
    ''' <summary>
    ''' Folder that holds FileDBExist, kept with a trailing backslash. DBExist checks this folder
    ''' and creates it when it is missing.
    ''' </summary>
    Private PathDBSource As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\IxneTo\"
    ''' <summary>
    ''' Temporary file with the new empty schema. ImportaDati copies the old rows into it, every
    ''' Change and fix step edits this file, and Main finally moves it over FileDBExist.
    ''' </summary>
    Private FileNewDB As String = Path.GetTempPath() & "tempIxneTo.sdf"
    Private PathNewDB As String = Path.GetTempPath()

    ''' <summary>
    ''' Entry point. It settles where the live database is and optionally runs the server script.
    ''' Then it either migrates the old data into the new schema file and swaps the files, or, when
    ''' no database exists yet, moves the new file into place.
    ''' </summary>
    Sub Main()
        ' The database the program has opened (StringText.txt, or IxneTo.sdf beside the exe).
        FileDBExist = Conn.DataSource
        ' The folder is derived from the data source so DBExist checks the folder that really
        ' holds the opened file, not the default one.
        PathDBSource = Path.GetDirectoryName(FileDBExist) & "\"
        Dim a As String
        ' When the updater runs from "\IxneToUpdater\IxneTo" under the install folder, removing
        ' that part leaves the install root. Splitting on backslashes puts the text before the
        ' first backslash in s(0): "E:\IxneTo\IxneToUpdater\IxneTo" becomes "E:\IxneTo", so s(0)
        ' is "E:".
        a = Application.StartupPath.Replace("\IxneToUpdater\IxneTo", "")
        Dim s As String() = a.Split("\"c)
        If s.Length > 0 Then
            ' A lang.ns file in the IxneTo folder at that root switches to USB mode. Both database
            ' paths are then redirected there, overriding what Conn.DataSource gave.
            If File.Exists(s(0) & "\IxneTo\lang.ns") Then
                FileDBExist = s(0) & "\IxneTo\IxneTo.sdf"
                PathDBSource = s(0) & "\IxneTo\"
                Console.WriteLine("USB MODE")
            End If

        End If


        Console.ForegroundColor = ConsoleColor.Cyan
        Console.WriteLine("     - IxneTo - Updater v." & My.Application.Info.Version.ToString & " -")
        Console.WriteLine()


        Console.ForegroundColor = ConsoleColor.Red
        Console.WriteLine("Verifico esistenza DB...")
        Console.ForegroundColor = ConsoleColor.White
        'gestione server

        If ModuloAccesso.LockPremium.moduloServer And IsConnectionAvailable() Then
            UpdateSQLServer()
        End If


        ' DBExist also creates a missing database folder, so the Else branch can move the new file
        ' straight into it.
        If DBExist() Then
            Console.WriteLine("         - Il file di database esiste!")
            Console.WriteLine("         - Importo dati...")
            ' Order matters: ImportaDati must fill FileNewDB first, because every later step edits
            ' that file. The backup, delete and move run only after all of them have finished.
            Try
                'aggiornamento standard; 
                ImportaDati()
                ChangeV1_0_0_4()
                ChangeMovCassa()
                ChangeMovBanca()
                ' Each call sets AttPass only where it is still null, so values already present
                ' are kept. Accounts 1 to 7 and 12 get 0, accounts 8 and 10 get 2, and account 9
                ' gets 1.
                AttPassPianoDeiConti(1, 0)
                AttPassPianoDeiConti(2, 0)
                AttPassPianoDeiConti(3, 0)
                AttPassPianoDeiConti(4, 0)
                AttPassPianoDeiConti(5, 0)
                AttPassPianoDeiConti(6, 0)
                AttPassPianoDeiConti(7, 0)
                AttPassPianoDeiConti(8, 2)
                AttPassPianoDeiConti(9, 1)
                AttPassPianoDeiConti(10, 2)
                AttPassPianoDeiConti(12, 0)
                ChangeTabAcq()
                'Aggiornamento Fix
                ConvertAppFromQuartoToMin()
                ChangePianoConti()
                ' This depends on running after ChangeMovCassa and ChangeMovBanca. For example, a
                ' row with CoB '6' and null cf first gets CoB '1'. Here cf is then copied as 1 and
                ' remapped to 6, so the row ends with CoB 1 and cf 6.
                ChangeMovimentiNuovoCampo()
                FixProblemMacchinari()
                FixDate()
                DeletePianoDeiContiDifferenziato()
                UpdateNomePrimoPianoDeiConti()
                fixNewPianoDeiContiImportazioneCassaBanca()
                ' This reads cf, so it must come after ChangeMovimentiNuovoCampo has filled that
                ' column.
                fixMovimentiGiroconto()
                fixTrattamentiMindiZero()
                ' Sets LinguaSelezionata, which the next check reads. A language text that cannot
                ' be parsed throws and aborts the update through the Catch below.
                loadLanguageVar()


                If MultiLangModule.LinguaSelezionata = MultiLangModule.LanguageEnum.es Then
                    fixATMSpanish()
                End If

                FixDateMinoriDuemila()

                fixPrezziMovMaga()

                If Not IO.Directory.Exists(IO.Path.Combine(Application.StartupPath, "upd-bk")) Then
                    IO.Directory.CreateDirectory(IO.Path.Combine(Application.StartupPath, "upd-bk"))
                End If
                ' The backup name joins "sdfbkp-", the short date and the short time. Slashes and
                ' backslashes become dashes and colons become dots, so the name is a valid file
                ' name. Overwrite is True, so two runs in the same minute keep only the later
                ' copy.
                My.Computer.FileSystem.CopyFile(FileDBExist, Path.Combine(Application.StartupPath, "upd-bk") & "\sdfbkp-" & Now.ToShortDateString.Replace("\", "-").Replace("/", "-") & " " & Now.ToShortTimeString.Replace(":", ".") & ".bk", True)
                ' The live file is deleted only after the backup copy has succeeded. If the copy
                ' throws, the Catch runs and the old database is kept.
                My.Computer.FileSystem.DeleteFile(FileDBExist)
                My.Computer.FileSystem.MoveFile(FileNewDB, FileDBExist, True)
                ' This writes to FileDBExist, so it must run after the move, or it would stamp the
                ' file that was just replaced.
                updateDBVersion()
                ' newInst.txt is removed only after the update has finished, on both branches.
                If File.Exists(IO.Path.Combine(Application.StartupPath, "newInst.txt")) Then
                    My.Computer.FileSystem.DeleteFile(IO.Path.Combine(Application.StartupPath, "newInst.txt"))
                End If

                Console.ForegroundColor = ConsoleColor.Green
                Console.WriteLine("Aggiornamento terminato con successo!")
            Catch ex As Exception
                ' Errors are shown in magenta and sent on through ScriviSulWS. A failure before
                ' the swap leaves the live database unchanged.
                Console.ForegroundColor = ConsoleColor.Magenta
                Console.WriteLine("Errore nell'aggiornamento: " & vbNewLine & ex.Message.ToString)
                ScriviSulWS(ex)
            End Try

        Else
            'creo nuovo DB
            Console.WriteLine("         - Il file di database non esiste!")
            ' No old data exists to migrate, and ImportaDati is not called on this path, so
            ' FileNewDB must already be present. MoveFile is called without overwrite; the target
            ' cannot exist here because DBExist returned False.
            Console.WriteLine("         - Copio il nuovo database...")
            Try
                My.Computer.FileSystem.MoveFile(FileNewDB, FileDBExist)
                If File.Exists(IO.Path.Combine(Application.StartupPath, "newInst.txt")) Then
                    My.Computer.FileSystem.DeleteFile(IO.Path.Combine(Application.StartupPath, "newInst.txt"))
                End If
                Console.ForegroundColor = ConsoleColor.Green
                Console.WriteLine("Aggiornamento terminato con successo!")
            Catch ex As Exception
                Console.ForegroundColor = ConsoleColor.Magenta
                Console.WriteLine("Errore nell'aggiornamento: " & vbNewLine & ex.Message.ToString)
                ScriviSulWS(ex)
            End Try


        End If

    End Sub

    ''' <summary>
    ''' Returns True only when both the folder and the file exist. When the folder is missing it
    ''' creates it as a side effect and returns False.
    ''' </summary>
    Private Function DBExist() As Boolean
        Dim b As Boolean = False
        If Directory.Exists(PathDBSource) Then
            If File.Exists(FileDBExist) Then b = True
        Else
            Console.WriteLine("         - Creo la cartella del database...")
            My.Computer.FileSystem.CreateDirectory(PathDBSource)
        End If
        Return b
    End Function

    ''' <summary>
    ''' Copies every row of the live database into FileNewDB. If the new file is absent it is
    ''' downloaded; without a connection the user is warned, stoprunning is set and nothing is
    ''' copied. Table names come from the old database. First each of those tables is emptied in the
    ''' new file, then each is read in full and bulk-copied across. Both loops share one Try, so the
    ''' first exception ends all remaining work.
    ''' </summary>
    Friend Sub ImportaDati()
        If Not System.IO.File.Exists(FileNewDB) Then
            If IsConnectionAvailable() Then
                Dim w As New Net.WebClient
                w.DownloadFile(My.Settings.UrlDatabaseVuoto, FileNewDB)
            Else
                ' Style 48 is the exclamation icon of MsgBox.
                MsgBox("Per procedere con l'aggiornamento reinstallare il software oppure connettersi ad internet!", 48)
                stoprunning = True
                Return
            End If
        End If
        ' Both connection strings use the same password and a 2000 MB size limit. Only the data
        ' source differs.
        Dim CEString As String = "Data Source=" & FileDBExist & ";Password=<password>;Max Database Size=2000;"
        Dim CEStringNEW As String = "Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"
        Dim CE As New SqlCeConnection(CEString)
        Dim CEN As New SqlCeConnection(CEStringNEW)
        Try
            ' The new file is emptied first, so rows copied with their original identity values do
            ' not collide with rows that already exist there.
            For Each drR As DataRow In DTNomeTab(CEString).Rows
                Dim cmdSVUOTA As SqlCeCommand = New SqlCeCommand("DELETE FROM [" & drR(0).ToString & "]", CEN)
                ' Every command shares CEN, opening it before the DELETE and closing it after.
                cmdSVUOTA.Connection.Open()
                cmdSVUOTA.ExecuteNonQuery()
                Console.WriteLine("         - Tabella '" & drR(0) & "' sorgente svuotata con successo!")
                cmdSVUOTA.Connection.Close()
            Next
            For Each drR As DataRow In DTNomeTab(CEString).Rows
                ' The whole source table is loaded into memory before the copy. The brackets allow
                ' table names that contain spaces or reserved words.
                Dim cmd As SqlCeCommand = New SqlCeCommand("SELECT [" & drR(0).ToString & "].* FROM [" & drR(0).ToString & "]", CE)
                cmd.Connection.Open()
                Dim da As New SqlCeDataAdapter(cmd)
                Dim dt As New DataTable()
                da.Fill(dt)
                ' DoBulkCopy opens its own connection from the connection string. The copy goes
                ' into the new-file table with the same name.
                DoBulkCopy(dt, drR(0), CEStringNEW)
                cmd.Connection.Close()
            Next

        Catch ex As Exception
            Console.ForegroundColor = ConsoleColor.Magenta
            Console.WriteLine("Errore nell'aggiornamento: " & vbNewLine & ex.Message.ToString)
            ScriviSulWS(ex)
        End Try
        ' Reached whether the loops finished or failed, because the Catch above does not rethrow.
        CE.Dispose()
        CEN.Dispose()


    End Sub

    ''' <summary>
    ''' Writes one table's rows into the same-named table of the target database. KeepIdentity keeps
    ''' the source ID values, so columns that refer to those IDs still match. A failure is logged
    ''' and swallowed, so the caller goes on to the next table.
    ''' </summary>
    Private Sub DoBulkCopy(dt As DataTable, TableName As String, ConnectionString As String)
        Try
            Using bc As New ErikEJ.SqlCe.SqlCeBulkCopy(ConnectionString, ErikEJ.SqlCe.SqlCeBulkCopyOptions.KeepIdentity)

                bc.DestinationTableName = TableName
                bc.WriteToServer(dt)
                Console.WriteLine("         - Tabella '" & TableName & "' scritta con successo!")
            End Using
        Catch ex As Exception
            Console.ForegroundColor = ConsoleColor.Magenta
            Console.WriteLine("Errore nell'aggiornamento: " & vbNewLine & ex.Message.ToString)
            ScriviSulWS(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the names of all base tables in the given database, with views excluded, as a
    ''' single-column table. The data adapter opens and closes the connection itself. On error an
    ''' empty table is returned, so a caller's loop runs zero times.
    ''' </summary>
    Private Function DTNomeTab(connstring As String) As DataTable
        Dim byDT As New DataTable()
        Try
            Dim mysqlcmd As New SqlCeCommand("SELECT table_name FROM information_schema.tables WHERE (TABLE_TYPE <> 'VIEW')", New SqlCeConnection(connstring))
            Dim mysqlda As New SqlCeDataAdapter(mysqlcmd)
            mysqlda.Fill(byDT)
        Catch ex As Exception
            Console.ForegroundColor = ConsoleColor.Magenta
            Console.WriteLine("Errore nel controllo nomi tabelle: " & vbNewLine & ex.Message.ToString)
            ScriviSulWS(ex)
        End Try

        Return byDT
    End Function


    ''' <summary>
    ''' Sends the exception text to a remote log through the service's scriviLog. It does so only
    ''' when the network is up and IsConnectionAvailable confirms it. The message carries the
    ''' updater name and version, the installed version from the registry, and the user name;
    ''' otherwise nothing happens.
    ''' </summary>
    Public Sub ScriviSulWS(ex As Exception)
        If My.Computer.Network.IsAvailable Then
            If IsConnectionAvailable() Then  'permette di verificare se internet è presente
                Dim VerStr As String = ""
                ' The installed version is read only after checking the key exists, because
                ' CaricaChiaveRegistro2 would fail on a missing key. Without the key, VerStr stays
                ' empty.
                If ChiaveExist2() Then
                    VerStr = CaricaChiaveRegistro2()
                End If

                Dim w As New CalvoDor.Service
                w.scriviLog(My.Application.Info.ProductName.ToString & " - " & My.Application.Info.Version.ToString & "- IxneTo v." & VerStr & " - USER:" & My.User.Name & vbNewLine & ex.ToString & vbNewLine)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prints a prompt and blocks until any key is pressed.
    ''' </summary>
    Sub AttendiPerChiudere()
        Console.WriteLine()
        Console.WriteLine("Premere un pulsante per terminare...")
        Console.ReadKey()
    End Sub

    ''' <summary>
    ''' Sets LANG to 0 wherever it is null in Trattamento and CategoriaTrattamento. One command
    ''' object is reused with new text. Each statement has its own Try, so the second runs even if
    ''' the first fails.
    ''' </summary>
    Sub ChangeV1_0_0_4()
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Trattamento SET LANG = 0 WHERE (LANG IS NULL)", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        ' The connection was closed in the Finally above, so it can be opened again for the second
        ' statement.
        cmd.CommandText = "UPDATE CategoriaTrattamento SET LANG = 0 WHERE (LANG IS NULL)"
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
    End Sub

    Sub ChangeMovCassa()
        ' Remaps the cash account code on movements from 6 to 1. This runs before
        ' ChangeMovimentiNuovoCampo copies CoB into cf.
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Movimento SET CoB = '1' WHERE (CoB = '6')", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try

            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Any purchase dated before the year 2000 is moved to midnight on 1 January of the current
    ''' year. For example, a row with year 1899 gets the first day of the year the update runs.
    ''' </summary>
    Sub FixDateMinoriDuemila()
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Acq SET Data=@d where datepart(year,Data) < 2000", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Dim firstday As New Date(Today.Year, 1, 1, 0, 0, 0)
        cmd.Parameters.AddWithValue("@d", firstday)
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try

    End Sub
    Sub ChangeMovBanca()
        ' Remaps the bank account code on movements from 7 to 2, matching ChangeMovCassa.
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Movimento SET CoB = '2' WHERE (CoB = '7')", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try

            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets CoB to '0' on accounts where it is null, then marks account 6 with '1' and account 7
    ''' with '2'. Each statement has its own command and Try, so one failure does not stop the
    ''' others.
    ''' </summary>
    Sub ChangePianoConti()
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE PianoDeiConti SET CoB = '0' WHERE (CoB IS NULL)", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        Dim cmd2 As SqlCeCommand = New SqlCeCommand("UPDATE PianoDeiConti SET CoB = '1' WHERE ID=6", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd2.Connection.Open()
            cmd2.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd2.Connection.State = ConnectionState.Open Then cmd2.Connection.Close()
        End Try
        Dim cmd3 As SqlCeCommand = New SqlCeCommand("UPDATE PianoDeiConti SET CoB = '2' WHERE ID=7", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd3.Connection.Open()
            cmd3.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd3.Connection.State = ConnectionState.Open Then cmd3.Connection.Close()
        End Try
    End Sub
    Sub ChangeMovimentiNuovoCampo()
        ' Only rows whose cf is still null take the value of CoB, so a row that already has cf
        ' keeps it. The two statements below then turn 1 into 6 and 2 into 7.
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Movimento SET cf = CoB WHERE cf IS NULL", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        Dim cmd2 As SqlCeCommand = New SqlCeCommand("UPDATE Movimento SET cf = 6 WHERE cf=1", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd2.Connection.Open()
            cmd2.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd2.Connection.State = ConnectionState.Open Then cmd2.Connection.Close()
        End Try
        Dim cmd3 As SqlCeCommand = New SqlCeCommand("UPDATE Movimento SET cf = 7 WHERE cf=2", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd3.Connection.Open()
            cmd3.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd3.Connection.State = ConnectionState.Open Then cmd3.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets AttPass on one account, but only if it is still null, so values already present are
    ''' kept. The values are passed as named parameters rather than put into the SQL text.
    ''' </summary>
    Sub AttPassPianoDeiConti(ByVal idPiano As Integer, ByVal attpass As Integer)
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE PianoDeiConti SET AttPass = @att WHERE ID= @id AND AttPass IS NULL", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd.Parameters.AddWithValue("@att", attpass)
            cmd.Parameters.AddWithValue("@id", idPiano)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
    End Sub
    Sub ChangeTabAcq()
        ' Purchases without a SoloPN value become 'False'.
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Acq SET SoloPN = 'False' WHERE (SoloPN IS NULL)", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try

            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
    End Sub
    Sub fixATMSpanish()
        ' Renames the payment text "ATM" on purchases. Main calls this only when the selected
        ' language is Spanish.
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Acq SET Pagamento = 'tarjeta de debito' WHERE (Pagamento='ATM')", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try

            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Converts appointments stored as four quarter flags into twelve slot flags. Only rows whose
    ''' twelve min flags are all False are selected, so rows that already have a slot set are not
    ''' converted again. Each quarter covers three slots: Quarto1 maps to min1 to min3, Quarto2 to
    ''' min4 to min6, and so on. A row with any null Quarto is skipped. This method has no Try, so
    ''' errors reach Main's Catch.
    ''' </summary>
    Sub ConvertAppFromQuartoToMin()
        Dim cmdSel = New SqlCeCommand("SELECT Appuntamento.* FROM Appuntamento WHERE min1 ='False' AND min2 ='False' AND min3 ='False' AND min4 ='False' AND min5 ='False' AND min6 ='False' AND min7 ='False' AND min8 ='False' AND min9 ='False' AND min10 ='False' AND min11 ='False' AND min12 ='False'", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Dim da As New SqlCeDataAdapter(cmdSel)
        Dim dtApp = New DataTable()
        cmdSel.Connection.Open()
        da.Fill(dtApp)
        cmdSel.Connection.Close()
        For Each drApp As DataRow In dtApp.Rows
            ' Rows lacking any of the four quarter values are left untouched.
            If Not IsDBNull(drApp.Item("Quarto1")) And Not IsDBNull(drApp.Item("Quarto2")) And Not IsDBNull(drApp.Item("Quarto3")) And Not IsDBNull(drApp.Item("Quarto4")) Then

                ' minuti(11) gives twelve elements, indexes 0 to 11, and all start as False. For
                ' example, Quarto2 and Quarto4 True gives min4 to min6 and min10 to min12 True and
                ' the rest False.
                Dim minuti(11) As Boolean
                If drApp.Item("Quarto1") = True Then
                    minuti(0) = True
                    minuti(1) = True
                    minuti(2) = True
                End If
                If drApp.Item("Quarto2") = True Then

                    minuti(3) = True
                    minuti(4) = True
                    minuti(5) = True
                End If
                If drApp.Item("Quarto3") = True Then

                    minuti(6) = True
                    minuti(7) = True
                    minuti(8) = True
                End If
                If drApp.Item("Quarto4") = True Then

                    minuti(9) = True
                    minuti(10) = True
                    minuti(11) = True
                End If


                ' Each row is written back by its ID with a new connection that is opened and
                ' closed around the statement.
                Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Appuntamento SET min1 =@min1, min2=@min2, min3=@min3, min4 =@min4, min5=@min5, min6=@min6, min7=@min7, min8=@min8, min9=@min9, min10=@min10, min11=@min11, min12=@min12 WHERE ID = @id", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
                cmd.Parameters.AddWithValue("@id", drApp.Item("ID"))
                cmd.Parameters.AddWithValue("@min1", minuti(0))
                cmd.Parameters.AddWithValue("@min2", minuti(1))
                cmd.Parameters.AddWithValue("@min3", minuti(2))
                cmd.Parameters.AddWithValue("@min4", minuti(3))
                cmd.Parameters.AddWithValue("@min5", minuti(4))
                cmd.Parameters.AddWithValue("@min6", minuti(5))
                cmd.Parameters.AddWithValue("@min7", minuti(6))
                cmd.Parameters.AddWithValue("@min8", minuti(7))
                cmd.Parameters.AddWithValue("@min9", minuti(8))
                cmd.Parameters.AddWithValue("@min10", minuti(9))
                cmd.Parameters.AddWithValue("@min11", minuti(10))
                cmd.Parameters.AddWithValue("@min12", minuti(11))
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
                ' An appointment with no idApp gets its own ID as its idApp.
                If IsDBNull(drApp.Item("idApp")) Then
                    Dim cmdIdApp As SqlCeCommand = New SqlCeCommand("UPDATE Appuntamento SET idApp=@idapp  WHERE ID = @id", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
                    cmdIdApp.Parameters.AddWithValue("@id", drApp.Item("ID"))
                    cmdIdApp.Parameters.AddWithValue("@idapp", drApp.Item("ID"))
                    cmdIdApp.Connection.Open()
                    cmdIdApp.ExecuteNonQuery()
                    cmdIdApp.Connection.Close()
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the "Version" value of the installer key under the current user. Call it only after
    ''' ChiaveExist2 is True, because OpenSubKey returns Nothing for a missing key.
    ''' </summary>
    Function CaricaChiaveRegistro2()
        Dim rk As Microsoft.Win32.RegistryKey
        rk = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\IxneTo_Installer", True)
        Return rk.GetValue("Version")
    End Function

    ''' <summary>
    ''' True when the installer key under the current user can be opened. The key is opened
    ''' writable, the same way CaricaChiaveRegistro2 opens it.
    ''' </summary>
    Function ChiaveExist2() As Boolean
        Dim rk As Microsoft.Win32.RegistryKey
        rk = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\IxneTo_Installer\", True)

        If rk Is Nothing Then
            ChiaveExist2 = False
        Else
            ChiaveExist2 = True
        End If
    End Function
    ''' <summary>
    ''' Three ordered steps. First, idUt is cleared on treatments linked to users marked deleted.
    ''' Next, idUt is cleared wherever it is '1'. Last, user 1 is marked not deleted and its DataEl
    ''' cleared. The first step runs while user 1 may still be deleted, and the second clears '1'
    ''' regardless.
    ''' </summary>
    Sub FixProblemMacchinari()
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Trattamento SET Trattamento.idUt ='' WHERE EXISTS ( SELECT * FROM Utenti WHERE Utenti.ID = Trattamento.idUt AND Utenti.DEL='True' )", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        Dim cmd2 As SqlCeCommand = New SqlCeCommand("UPDATE Trattamento SET idUt = '' WHERE idUt = '1'", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd2.Connection.Open()
            cmd2.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd2.Connection.State = ConnectionState.Open Then cmd2.Connection.Close()
        End Try
        Dim cmd3 As SqlCeCommand = New SqlCeCommand("UPDATE Utenti SET DEL = 'False', DataEl = NULL  WHERE ID = '1'", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd3.Connection.Open()
            cmd3.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd3.Connection.State = ConnectionState.Open Then cmd3.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the updater's product version into the version table. There is no WHERE clause, so
    ''' every row is set. It targets FileDBExist, so Main calls it after the new file has replaced
    ''' the live one.
    ''' </summary>
    Sub updateDBVersion()
        Dim cmd As New SqlCeCommand("UPDATE version SET v = @p", New SqlCeConnection("Data Source=" & FileDBExist & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmd.Parameters.AddWithValue("@p", Application.ProductVersion.ToString)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Birth dates with a year after 2014 are replaced with midnight at the start of the year 1900,
    ''' the value built below.
    ''' </summary>
    Sub FixDate()
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Cliente SET DataNascita = @d WHERE DATEPART(YEAR,DataNascita) > 2014", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            Dim buondt As New Date(1900, 1, 1, 0, 0, 0)
            cmd.Parameters.AddWithValue("@d", buondt)
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Adds the account "Vendita trattamenti e prodotti" only when the count finds no row with that
    ''' text, so repeated runs do not duplicate it. The new row has Tipo 0, DEL False, LANG 0, Saldo
    ''' 0, Modificabile False, AttPass 0 and CoB 0.
    ''' </summary>
    Sub fixNewPianoDeiConti()
        Dim pianoMancante As Boolean = False

        Dim dr As SqlCeDataReader
        Dim cmdCheck As SqlCeCommand = New SqlCeCommand("SELECT COUNT(*) AS count FROM PianoDeiConti WHERE Testo='Vendita trattamenti e prodotti'", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmdCheck.Connection.Open()
            dr = cmdCheck.ExecuteReader()
            While dr.Read
                ' The COUNT query returns one row, so this sets the flag when that single count is
                ' zero.
                If dr.Item(0) = 0 Then
                    pianoMancante = True
                End If
            End While
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmdCheck.Connection.State = ConnectionState.Open Then cmdCheck.Connection.Close()
        End Try

        If pianoMancante Then
            Dim cmd As SqlCeCommand = New SqlCeCommand("INSERT INTO [PianoDeiConti] ([Testo],[Tipo],[DEL],[LANG],[Saldo],[Modificabile],[AttPass],[CoB]) VALUES ('Vendita trattamenti e prodotti',0,'False',0,0,'False',0,0)", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
            Try
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ScriviSulWS(ex)
            Finally
                If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Counts accounts whose Testo equals the argument. It returns True when that count is 0,
    ''' meaning no such account exists, and False when one or more exist or the query fails.
    ''' </summary>
    Function PianoDeiContiExist(pianoDeiConti As String) As Boolean
        Dim risultato As Boolean = False
        Dim dr As SqlCeDataReader
        Dim cmdCheck As SqlCeCommand = New SqlCeCommand("SELECT COUNT(*) AS count FROM PianoDeiConti WHERE Testo=@param", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmdCheck.Connection.Open()
            cmdCheck.Parameters.AddWithValue("@param", pianoDeiConti)
            dr = cmdCheck.ExecuteReader()
            While dr.Read
                If dr.Item(0) = 0 Then
                    risultato = True
                End If
            End While
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmdCheck.Connection.State = ConnectionState.Open Then cmdCheck.Connection.Close()
        End Try
        Return risultato
    End Function

    Sub DeletePianoDeiContiDifferenziato()
        ' Marks three sales accounts as deleted through the DEL flag instead of removing the rows,
        ' so movements that refer to them keep a matching account.
        Dim cmdCheck As SqlCeCommand = New SqlCeCommand("UPDATE PianoDeiConti SET DEL='True' WHERE Testo='Vendita promo' OR Testo='Vendita prodotti' OR Testo='Vendita trattamenti e prodotti'", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmdCheck.Connection.Open()
            cmdCheck.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmdCheck.Connection.State = ConnectionState.Open Then cmdCheck.Connection.Close()
        End Try
    End Sub
    Sub UpdateNomePrimoPianoDeiConti()
        ' Renames account 1, whatever its current text.
        Dim cmdCheck As SqlCeCommand = New SqlCeCommand("UPDATE PianoDeiConti SET Testo='Vendita trattamenti, prodotti e promo' WHERE ID=1", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmdCheck.Connection.Open()
            cmdCheck.ExecuteNonQuery()
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmdCheck.Connection.State = ConnectionState.Open Then cmdCheck.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Adds the "Inizializzazione Cassa/Banca" account only when no row with that text exists. It
    ''' uses the same defaults as fixNewPianoDeiConti, so a rerun does not add it twice.
    ''' </summary>
    Sub fixNewPianoDeiContiImportazioneCassaBanca()
        Dim pianoMancante As Boolean = False

        Dim dr As SqlCeDataReader
        Dim cmdCheck As SqlCeCommand = New SqlCeCommand("SELECT COUNT(*) AS count FROM PianoDeiConti WHERE Testo='Inizializzazione Cassa/Banca'", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try
            cmdCheck.Connection.Open()
            dr = cmdCheck.ExecuteReader()
            While dr.Read
                If dr.Item(0) = 0 Then
                    pianoMancante = True
                End If
            End While
        Catch ex As Exception
            ScriviSulWS(ex)
        Finally
            If cmdCheck.Connection.State = ConnectionState.Open Then cmdCheck.Connection.Close()
        End Try

        If pianoMancante Then
            Dim cmd As SqlCeCommand = New SqlCeCommand("INSERT INTO [PianoDeiConti] ([Testo],[Tipo],[DEL],[LANG],[Saldo],[Modificabile],[AttPass],[CoB]) VALUES ('Inizializzazione Cassa/Banca',0,'False',0,0,'False',0,0)", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
            Try
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ScriviSulWS(ex)
            Finally
                If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End Try
        End If
    End Sub
    Sub fixMovimentiGiroconto()
        'fino alla versione 1.0.1.0 capita che un giroconto sia marcato come incasso. Questa funzione risolve il problema
        Dim cmdGIROConti = New SqlCeCommand("SELECT PianoDeiConti.* FROM PianoDeiConti Where Tipo='2' AND CoB > 0 ", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))

        ' SQlQueryCe turns each command into a DataTable through RestituisciDataTable.
        Dim s As New SQlQueryCe
        Dim dtGIROCONTI As DataTable
        dtGIROCONTI = s.RestituisciDataTable(cmdGIROConti)
        Dim querymov As String = ""
        Dim valoriMov As New List(Of String)
        ' Builds one OR filter with one numbered parameter per giroconto account, meaning accounts
        ' with Tipo 2 and CoB above 0. For example, accounts with IDs 5 and 9 give "AND (Movimento
        ' = @g0 OR Movimento = @g1)", with the ID texts added as the values.
        For Each drGiroconto As DataRow In dtGIROCONTI.Rows
            Dim nomeParam As String = "@g" & valoriMov.Count
            If querymov = "" Then
                querymov = "AND (Movimento = " & nomeParam
            Else
                querymov &= " OR Movimento = " & nomeParam
            End If
            valoriMov.Add(drGiroconto("ID").ToString)

        Next
        ' The bracket closes only when at least one account was found. With none, no extra filter
        ' is added to the query below.
        If querymov <> "" Then querymov &= ")"
        'trovo tutti i movimenti problematici e li setto a movFin
        Dim cmdProblemaGiroconto = New SqlCeCommand("SELECT Movimento.* FROM Movimento where movFin = 'False' AND Movimento=cf " & querymov, New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        For i As Integer = 0 To valoriMov.Count - 1
            ' Parameter names are rebuilt with the same "@g" and index scheme as in the loop
            ' above, so each name lines up with its value.
            cmdProblemaGiroconto.Parameters.AddWithValue("@g" & i, valoriMov(i))
        Next

        Dim dtProblemaGiroconto = s.RestituisciDataTable(cmdProblemaGiroconto)


        If dtProblemaGiroconto.Rows.Count = 0 Then
            Exit Sub
        End If

        For Each drOK As DataRow In dtProblemaGiroconto.Rows
            setMovFin(drOK.Item("ID"), True)
        Next
    End Sub
    ''' <summary>
    ''' Sets movFin on one movement by ID. A failure goes to Stack.CatchError together with the
    ''' command, and then the connection is closed.
    ''' </summary>
    Private Sub setMovFin(ByVal id As Integer, value As Boolean)

        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Movimento SET movFin=@movFin WHERE ID=@id", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))

        Try
            With cmd.Parameters
                .AddWithValue("@movFin", value)
                .AddWithValue("@id", id)
            End With

            cmd.Connection.Open()

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")

        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
    End Sub
    Private Sub fixTrattamentiMindiZero()
        ' Any negative treatment price is raised to zero; prices of zero or more are left as they
        ' are.
        Dim cmd As SqlCeCommand = New SqlCeCommand("UPDATE Trattamento SET Prezzo = 0 WHERE Prezzo < 0", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Try

            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Stack.CatchError(ex, cmd, "")
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fills in the price of incoming stock movements recorded with price 0, taking it from the
    ''' product row each movement refers to. All products are loaded once, and each movement is
    ''' updated on its own.
    ''' </summary>
    Private Sub fixPrezziMovMaga()
        Dim cmdG As New SqlCeCommand("select * From Prodotto", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Dim daG As New SqlCeDataAdapter(cmdG)
        Dim dtG = New DataTable()
        Try
            cmdG.Connection.Open()
            daG.Fill(dtG)
        Catch ex As Exception
            Stack.CatchError(ex, cmdG, "")
        Finally
            If cmdG.Connection.State = ConnectionState.Open Then cmdG.Connection.Close()
        End Try

        Dim cmdP As New SqlCeCommand("select * from MovMag where prezzo=0 and InOut='True'", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
        Dim daP As New SqlCeDataAdapter(cmdP)
        Dim dtP = New DataTable()
        Try
            cmdP.Connection.Open()
            daP.Fill(dtP)
        Catch ex As Exception
            Stack.CatchError(ex, cmdP, "")
        Finally
            If cmdP.Connection.State = ConnectionState.Open Then cmdP.Connection.Close()
        End Try

        For Each dr As DataRow In dtP.Rows
            Dim cmd As New SqlCeCommand("UPDATE MovMag SET prezzo = @p WHERE id = @id", New SqlCeConnection("Data Source=" & FileNewDB & ";Password=<password>;Max Database Size=2000;"))
            cmd.Parameters.AddWithValue("@id", dr.Item("id"))
            Try
                cmd.Connection.Open()
                ' The product is found in memory with a filter such as "id=12" for Prodotto 12. If
                ' no product matches, drP(0) throws, the Catch records it, and that movement keeps
                ' price 0.
                Dim drP As DataRow() = dtG.Select("id=" & dr.Item("Prodotto"))
                cmd.Parameters.AddWithValue("@p", drP(0).Item("prezzo"))
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                Stack.CatchError(ex, cmd, "")

            Finally
                If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Picks the language code from the first line of lang.ns in the startup folder. Without that
    ''' file it uses the registry value read through ChiaveReg, and "it" when neither gives one.
    ''' </summary>
    Public Sub loadLanguageVar()


        Dim langf = "it"
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\lang.ns") Then
            Dim s2 As New StreamReader(System.Windows.Forms.Application.StartupPath & "\lang.ns")

            langf = s2.ReadLine
            s2.Close()
        Else

            Dim r As New ChiaveReg
            If r.ChiaveExistLingua Then
                langf = r.CaricaChiaveRegistroLingua

            End If

        End If
        ' Enum.Parse is case-sensitive here and throws for text that is not a LanguageEnum member
        ' name.
        LinguaSelezionata = [Enum].Parse(GetType(LanguageEnum), langf)
    End Sub


    ''' <summary>
    ''' Downloads the server update script as text and runs it as one command. Errors from the
    ''' download are not caught in this method.
    ''' </summary>
    Public Sub UpdateSQLServer()
        Dim updateqeryserver = New Net.WebClient().DownloadString(My.Settings.UrlQueryServer)
        EseguiQueryUpdateSQL(updateqeryserver)


    End Sub

    Private Sub EseguiQueryUpdateSQL(cmdString As String)
        ' The server connection is built from the serverDbName, serverIP, serverIstance,
        ' serverUser and serverPass values, with the instance name appended after a backslash.
        Dim strSql As String = "Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100"
        Dim cn As New SqlConnection(strSql)

        Dim cmd As New SqlCommand(cmdString, cn)
        ' The connection is opened before the Try, so a failure to connect goes back to the caller
        ' instead of the message boxes below.
        cmd.Connection.Open()
        Dim trn As SqlTransaction
        trn = cmd.Connection.BeginTransaction

        Try
            cmd.Transaction = trn

            ' The whole downloaded script runs as one statement batch inside one transaction, so
            ' either all of it is committed or it is rolled back as a whole.
            cmd.ExecuteNonQuery()

            ' Commit the transaction (make change permanent)
            trn.Commit()

        Catch ex As Exception

            MsgBox("C'è stato un errore nell'aggiornamento del SERVER, verrà eseguito un rollback. Contattare l'assistenza per risolvere il problema." & vbNewLine & "Codice errore: " & ex.Message, 48)
            ' Rollback transaction 
            Try
                trn.Rollback()
            Catch ex2 As Exception
                MsgBox("C'è stato un errore nel rollback, contattare l'assistenza per risolvere il problema." & vbNewLine & "Codice errore: " & ex.Message)
            End Try

        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()

        End Try


    End Sub
End Module
