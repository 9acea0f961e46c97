' Keeps one supplier record in memory and moves it to and from the Fornitore table of a SQL Server
' Compact database through the dbInterface helper. CaricaDati and CaricaDatipiva fill the
' properties from a matching row; ControlloCampi checks them; AddNewFornitore and ModFornitore
' write them back; DeleteFornitore removes a row and DeleteLogicoFornitore only sets DEL to
' 'True'. N, FornitoreExist and RestituisciDT see only rows whose DEL is 'False' and filter by a
' centre code. Callers fill the properties first, through a constructor or a loader, then validate
' and check for duplicates before saving. Option Compare Text makes the VB string comparisons
' below, including = and Like, ignore case.
Option Compare Text
Public Class Fornitore
    Property ID As Integer
    Property Nome As String
    Property PIVA As String
    Property CF As String
    Property Paese As String
    Property Città As String
    Property Indirizzo As String
    Property Provincia As String
    Property CAP As String
    Property Referente As String
    Property Telefono As String
    Property Cellulare As String
    Property Fax As String
    Property Email As String
    ''' <summary>
    ''' The initializer makes sure Centro is never Nothing on a new instance, because both loaders
    ''' write straight into Centro.ID.
    ''' </summary>
    Property Centro As New Centro
    Property Note As String
    ''' <summary>
    ''' Starts at 3 when no row has been loaded. The loaders overwrite it from the InvioDef column,
    ''' and AddNewFornitore and ModFornitore write it back to that column.
    ''' </summary>
    Property invioDefault As Integer = 3
    ''' <summary>
    ''' Sets every text property to an empty string. A record that is never filled in is then saved
    ''' with empty strings, and ControlloCampi rejects it at its first check because PIVA is empty.
    ''' ID stays 0.
    ''' </summary>
    Public Sub New()
        Nome = ""
        PIVA = ""
        CF = ""
        Paese = ""
        Città = ""
        Indirizzo = ""
        Provincia = ""
        CAP = ""
        Referente = ""
        Telefono = ""
        Cellulare = ""
        Fax = ""
        Email = ""
        Note = ""
        Centro = New Centro
    End Sub

    ''' <summary>
    ''' Copies the fourteen text fields and the centre from the arguments. ID is left at 0 and
    ''' invioDefault at 3, so a record built this way is only ready to insert. The Centro passed in
    ''' replaces the initializer's instance and must not be Nothing if a loader is called later.
    ''' </summary>
    Public Sub New(ByVal nome As String, ByVal piva As String, ByVal cf As String, ByVal paese As String, ByVal città As String, ByVal indirizzo As String, ByVal provincia As String, ByVal cap As String, ByVal referente As String, ByVal telefono As String, ByVal cellulare As String, ByVal fax As String, ByVal email As String, ByVal centro As Centro, ByVal note As String)
        Me.Nome = nome
        Me.PIVA = piva
        Me.CF = cf
        Me.Paese = paese
        Me.Città = città
        Me.Indirizzo = indirizzo
        Me.Provincia = provincia
        Me.CAP = cap
        Me.Referente = referente
        Me.Telefono = telefono
        Me.Cellulare = cellulare
        Me.Fax = fax
        Me.Email = email
        Me.Centro = centro
        Me.Note = note

    End Sub

    ''' <summary>
    ''' Loads the supplier with the given ID. Only the first row of the returned DataTable is used.
    ''' If no row matches, every property keeps its old value, including ID. The columns are
    ''' assigned with implicit conversions, so a DBNull in any column except Note throws. CatchError
    ''' then handles it, and the properties assigned before the failing column stay changed.
    ''' </summary>
    Sub CaricaDati(ByVal id As Integer)
        Dim dbm As New dbInterface.dbInterface
        Dim sql As String = "SELECT Fornitore.* FROM Fornitore WHERE ID = @Param1"
        ' Each call creates its own connection object from the shared connection string. The
        ' command is handed to dbInterface, which runs it.
        Dim sqlCom As New SqlServerCe.SqlCeCommand(sql, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        sqlCom.Parameters.AddWithValue("@Param1", id)
        Try
            Dim dt As DataTable = dbm.ConvertSqlCeToInterfaceDataTable(sqlCom)
            If dt.Rows.Count > 0 Then
                Me.ID = dt.Rows(0)("ID")
                Me.Nome = dt.Rows(0)("Nome")
                Me.PIVA = dt.Rows(0)("Piva")
                Me.CF = dt.Rows(0)("CF")
                Me.Paese = dt.Rows(0)("Paese")
                Me.Città = dt.Rows(0)("Città")
                Me.Indirizzo = dt.Rows(0)("Indirizzo")
                Me.Provincia = dt.Rows(0)("Provincia")
                Me.CAP = dt.Rows(0)("CAP")
                Me.Referente = dt.Rows(0)("Referente")
                Me.Telefono = dt.Rows(0)("Telefono")
                Me.Cellulare = dt.Rows(0)("Cellulare")
                Me.Fax = dt.Rows(0)("Fax")
                Me.Email = dt.Rows(0)("Email")
                Me.invioDefault = dt.Rows(0)("InvioDef")
                ' Only the centre's ID is taken from the row. No other member of Centro is loaded
                ' here.
                Me.Centro.ID = dt.Rows(0)("Centro")
                ' Note is the only column checked for DBNull. When it is null, the previous Note
                ' is kept instead of being cleared.
                If Not IsDBNull(dt.Rows(0)("Note")) Then Me.Note = dt.Rows(0)("Note")
            End If
        Catch ex As Exception
            CatchError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same mapping as CaricaDati but looks the row up by PIVA. There is no DEL or Centro
    ''' filter, so logically deleted suppliers and suppliers of other centres are found too. Without
    ''' ORDER BY, the first row of several with the same PIVA is whichever the database returns
    ''' first. Keep the column mapping the same as in CaricaDati.
    ''' </summary>
    Sub CaricaDatipiva(ByVal piva As String)
        Dim dbm As New dbInterface.dbInterface
        Dim sql As String = "SELECT Fornitore.* FROM Fornitore WHERE PIVA = @Param1"
        Dim sqlCom As New SqlServerCe.SqlCeCommand(sql, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        sqlCom.Parameters.AddWithValue("@Param1", piva)
        Try
            Dim dt As DataTable = dbm.ConvertSqlCeToInterfaceDataTable(sqlCom)
            If dt.Rows.Count > 0 Then
                Me.ID = dt.Rows(0)("ID")
                Me.Nome = dt.Rows(0)("Nome")
                Me.PIVA = dt.Rows(0)("Piva")
                Me.CF = dt.Rows(0)("CF")
                Me.Paese = dt.Rows(0)("Paese")
                Me.Città = dt.Rows(0)("Città")
                Me.Indirizzo = dt.Rows(0)("Indirizzo")
                Me.Provincia = dt.Rows(0)("Provincia")
                Me.CAP = dt.Rows(0)("CAP")
                Me.Referente = dt.Rows(0)("Referente")
                Me.Telefono = dt.Rows(0)("Telefono")
                Me.Cellulare = dt.Rows(0)("Cellulare")
                Me.Fax = dt.Rows(0)("Fax")
                Me.Email = dt.Rows(0)("Email")
                Me.invioDefault = dt.Rows(0)("InvioDef")
                Me.Centro.ID = dt.Rows(0)("Centro")
                If Not IsDBNull(dt.Rows(0)("Note")) Then Me.Note = dt.Rows(0)("Note")
            End If

        Catch ex As Exception
            CatchError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the properties in a fixed order and stops at the first failure: it shows that check's
    ''' message and returns False. The message argument hides the box for most checks. The PIVA
    ''' check and the three email checks show their box whatever message is. Only format and
    ''' presence are checked, not whether the values are real.
    ''' </summary>
    Function ControlloCampi(Optional message As Boolean = True) As Boolean
        Dim campo_nome As String = "Inserire ragione sociale del fornitore!"
        Dim campo_cf As String = "C.F. errato!"
        Dim campo_piva As String = "P.IVA errata!"
        Dim campo_cap As String = "CAP errato!"
        Dim campo_telefono As String = "Inserire almeno un recapito telefonico!"
        Dim campo_email As String = "Attenzione: formato mail non corretto!"
        Dim campo_indirizzo As String = "Inserire l'indirizzo correttamente! (Ind., Città, Prov., CAP)"
        Dim campo_recapiti As String = "Inserire tutti i campi recapiti!"

        ' A translation is picked only when the culture name is exactly en, es, fr or de, ignoring
        ' case under Option Compare Text. Any other name, including region-specific ones such as
        ' en-US, keeps the Italian texts.
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            campo_nome = "Enter the supplier's name!"
            campo_cf = "Incorrect Tax Code!"
            campo_piva = "VAT wrong!"
            campo_cap = "CAP wrong!"
            campo_telefono = "Enter at least one phone number!"
            campo_email = "Warning: Email format incorrect!"
            campo_indirizzo = "Enter the address correctly! (Address, City, State, Zip)"
            campo_recapiti = "Enter all the contact fields!"

        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            campo_nome = "Introduce el nombre del proveedor!"
            campo_cf = "Código Tributario incorrecta!"
            campo_piva = "Partita IVA mal!"
            campo_cap = "CAP mal!"
            campo_telefono = "Introduzca al menos un número de teléfono!"
            campo_email = "Advertencia: formato de correo electrónico incorrecta!"
            campo_indirizzo = "Introduzca la dirección correcta! (Dirección, ciudad, estado, código postal)"
            campo_recapiti = "Ingrese todos los campos de contacto!"


        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            campo_nome = "Entrez le nom du fournisseur!"
            campo_cf = "Code des impôts incorrect!"
            campo_piva = "IVA Partita tort!"
            campo_cap = "PAC tort!"
            campo_telefono = "Entrez au moins un numéro de téléphone!"
            campo_email = "Attention: format Email incorrect!"
            campo_indirizzo = "Entrez l'adresse correctement! (Adresse, Ville, État, code postal)"
            campo_recapiti = "Entrez tous les champs de contact!"


        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            campo_nome = "Geben Sie den Namen des Lieferanten!"
            campo_cf = "Falsche Abgabenordnung!"
            campo_piva = "Partita IVA falsch!"
            campo_cap = "CAP falsch!"
            campo_telefono = "Geben Sie mindestens eine Telefonnummer an!"
            campo_email = "Achtung: E-Mail-Format nicht korrekt!"
            campo_indirizzo = "Geben Sie die Adresse richtig! (Adresse, Stadt, Bundesland, Postleitzahl)"
            campo_recapiti = "Geben Sie alle Kontaktfelder!"

        End If
        ' bResult is never changed, so reaching the end always returns True.
        Dim bResult As Boolean = True
        If PIVA = "" Then
            MsgBox(campo_piva, MsgBoxStyle.Exclamation)
            Return False
        End If
        ' CF is trimmed before the test, so blanks alone count as missing. PIVA above is compared
        ' without trimming.
        If Trim(Me.CF) = "" Then
            If message Then MsgBox(campo_cf, MsgBoxStyle.Exclamation)
            Return False
        End If
        ' The email checks must run in this order. Each later one indexes element (1) of a split
        ' on "@", which only exists once this test has confirmed an @ is present. An empty email
        ' skips all three checks.
        If Me.Email <> "" AndAlso Not Me.Email.Contains("@") Then
            MsgBox(campo_email, MsgBoxStyle.Exclamation)
            Return False
        End If
        ' Looks at the text after the first @ and requires a dot somewhere in it. For "a@b" the
        ' part is "b", which is not Like "*.*", so the check fails.
        If Me.Email <> "" AndAlso Not Me.Email.Split("@", 2, StringSplitOptions.None)(1) Like "*.*" Then
            MsgBox(campo_email, MsgBoxStyle.Exclamation)
            Return False
        End If
        If Me.Email <> "" AndAlso Split(Me.Email.Split("@", 2, StringSplitOptions.None)(1), ".", 2)(1) = "" Then
            MsgBox(campo_email, MsgBoxStyle.Exclamation)
            Return False
        End If
        If Me.Nome = "" Then
            If message Then MsgBox(campo_nome, MsgBoxStyle.Exclamation)
            Return False
        End If
        ' Every address field is required. Or evaluates all five comparisons, and all of them are
        ' simple string tests.
        If Me.Paese = "" Or Me.Indirizzo = "" Or Me.Provincia = "" Or Me.Città = "" Or Me.CAP = "" Then
            If message Then MsgBox(campo_indirizzo, MsgBoxStyle.Exclamation)
            Return False
        End If
        ' Only the length is checked, so any five characters pass. "ABCDE" is accepted, while
        ' "0012" and "001234" are rejected. This test runs after the empty-CAP test above.
        If Me.CAP.Length <> 5 Then
            If message Then MsgBox(campo_cap, MsgBoxStyle.Exclamation)
            Return False
        End If
        If Me.Telefono = "" Then
            If message Then MsgBox(campo_telefono, MsgBoxStyle.Exclamation)
            Return False
        End If
        ' An empty email passed the format checks above but is rejected here. So a record with a
        ' Referente and no email fails at this last step with the contact-fields message.
        If Me.Referente = "" Or Me.Email = "" Then
            If message Then MsgBox(campo_recapiti, MsgBoxStyle.Exclamation)
            Return False
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Counts the suppliers of the logged-in user's centre that are not logically deleted. It
    ''' returns 0 when the query gives no row or raises an error.
    ''' </summary>
    Function N() As Integer
        Dim num As Integer = 0
        Dim dbm As New dbInterface.dbInterface
        Dim sql As String
        sql = "SELECT COUNT(*) FROM Fornitore WHERE DEL='False' AND Centro=@Centro"
        Dim sqlCom As New SqlServerCe.SqlCeCommand(sql, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        sqlCom.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
        Try
            Dim dt As DataTable = dbm.ConvertSqlCeToInterfaceDataTable(sqlCom)
            If dt.Rows.Count > 0 Then
                ' COUNT(*) always yields one row. Its value is converted implicitly to Integer.
                num = dt.Rows(0)(0)
            End If
        Catch ex As Exception
            CatchError(ex)
        End Try
        Return num
    End Function

    ''' <summary>
    ''' Inserts the current properties as a new supplier row with DEL set to 'False'. It does not
    ''' call ControlloCampi or FornitoreExist, so callers run those first. The Centro column takes
    ''' UtenteLoggato.CodiceCentro, not Me.Centro.ID. Me.ID is not updated after the insert. The
    ''' message argument controls only the success box; errors go to CatchError along with the
    ''' command.
    ''' </summary>
    Sub AddNewFornitore(Optional message As Boolean = True)
        Dim success As String = "Fornitore aggiunto con successo!"
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            success = "Supplier successfully added!"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            success = "Proveedor añadido correctamente!"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            success = "Fournisseur ajouté avec succès!"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            success = "Lieferant erfolgreich hinzugefügt!"
        End If
        ' This local Conn hides the shared Conn, which is why the shared one is reached through
        ' ModuloAccesso here.
        Dim Conn As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Dim sql As String
        ' Each @ParamN name in VALUES must equal the ParameterName given to it below. The numbers
        ' follow the column list from Nome (@Param1) to Referente (@Param12).
        sql = "INSERT INTO Fornitore (Nome, Piva, Paese, Città, Indirizzo, Provincia, CAP, Telefono, Cellulare, Fax, Email, Referente, Centro, CF, DEL, Note, InvioDef) VALUES (@Param1,@Param2,@Param3,@Param4,@Param5,@Param6,@Param7,@Param8,@Param9,@Param10,@Param11,@Param12,@Centro,@CF,'False',@note, @invDef)"
        Dim sqlCom As New SqlServerCe.SqlCeCommand(sql, Conn)
        Try
            Dim pNome As New SqlServerCe.SqlCeParameter()
            pNome.ParameterName = "@Param1"
            pNome.DbType = DbType.String
            pNome.Direction = ParameterDirection.Input
            pNome.Value = Nome
            sqlCom.Parameters.Add(pNome)

            Dim pPIVA As New SqlServerCe.SqlCeParameter()
            pPIVA.ParameterName = "@Param2"
            pPIVA.DbType = DbType.String
            pPIVA.Direction = ParameterDirection.Input
            pPIVA.Value = PIVA
            sqlCom.Parameters.Add(pPIVA)

            Dim pPaese As New SqlServerCe.SqlCeParameter()
            pPaese.ParameterName = "@Param3"
            pPaese.DbType = DbType.String
            pPaese.Direction = ParameterDirection.Input
            pPaese.Value = Paese
            sqlCom.Parameters.Add(pPaese)

            Dim pCitta As New SqlServerCe.SqlCeParameter()
            pCitta.ParameterName = "@Param4"
            pCitta.DbType = DbType.String
            pCitta.Direction = ParameterDirection.Input
            pCitta.Value = Città
            sqlCom.Parameters.Add(pCitta)

            Dim pIndirizzo As New SqlServerCe.SqlCeParameter()
            pIndirizzo.ParameterName = "@Param5"
            pIndirizzo.DbType = DbType.String
            pIndirizzo.Direction = ParameterDirection.Input
            pIndirizzo.Value = Indirizzo
            sqlCom.Parameters.Add(pIndirizzo)

            Dim pProvincia As New SqlServerCe.SqlCeParameter()
            pProvincia.ParameterName = "@Param6"
            pProvincia.DbType = DbType.String
            pProvincia.Direction = ParameterDirection.Input
            pProvincia.Value = Provincia
            sqlCom.Parameters.Add(pProvincia)

            Dim pCap As New SqlServerCe.SqlCeParameter()
            pCap.ParameterName = "@Param7"
            pCap.DbType = DbType.String
            pCap.Direction = ParameterDirection.Input
            pCap.Value = CAP
            sqlCom.Parameters.Add(pCap)

            Dim pTelefono As New SqlServerCe.SqlCeParameter()
            pTelefono.ParameterName = "@Param8"
            pTelefono.DbType = DbType.String
            pTelefono.Direction = ParameterDirection.Input
            pTelefono.Value = Telefono
            sqlCom.Parameters.Add(pTelefono)

            Dim pCellulare As New SqlServerCe.SqlCeParameter()
            pCellulare.ParameterName = "@Param9"
            pCellulare.DbType = DbType.String
            pCellulare.Direction = ParameterDirection.Input
            pCellulare.Value = Cellulare
            sqlCom.Parameters.Add(pCellulare)

            Dim pFax As New SqlServerCe.SqlCeParameter()
            pFax.ParameterName = "@Param10"
            pFax.DbType = DbType.String
            pFax.Direction = ParameterDirection.Input
            pFax.Value = Fax
            sqlCom.Parameters.Add(pFax)

            Dim pEmail As New SqlServerCe.SqlCeParameter()
            pEmail.ParameterName = "@Param11"
            pEmail.DbType = DbType.String
            pEmail.Direction = ParameterDirection.Input
            pEmail.Value = Email
            sqlCom.Parameters.Add(pEmail)

            Dim pReferente As New SqlServerCe.SqlCeParameter()
            pReferente.ParameterName = "@Param12"
            pReferente.DbType = DbType.String
            pReferente.Direction = ParameterDirection.Input
            pReferente.Value = Referente
            sqlCom.Parameters.Add(pReferente)

            ' These four parameters use AddWithValue, so their types come from the values rather
            ' than being set explicitly as for the twelve above.
            sqlCom.Parameters.AddWithValue("@CF", CF)
            sqlCom.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
            sqlCom.Parameters.AddWithValue("@note", Note)
            sqlCom.Parameters.AddWithValue("@invDef", invioDefault)

            Dim dbm As New dbInterface.dbInterface
            dbm.ConvertSqlCeToInterface(sqlCom)
            If message Then MsgBox(success, MsgBoxStyle.Information)
        Catch ex As Exception
            CatchError(ex, sqlCom)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the row physically, unlike DeleteLogicoFornitore. The success box is always shown in
    ''' Italian, whatever the culture. It appears even when no row had that ID, because the result
    ''' of the command is not checked.
    ''' </summary>
    Sub DeleteFornitore(ByVal id As Integer)
        Dim sql As String = "DELETE FROM Fornitore WHERE ID =@Param1"
        Dim Conn As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Dim sqlCom As New SqlServerCe.SqlCeCommand(sql, Conn)
        Try
            Dim pID As New SqlServerCe.SqlCeParameter()
            pID.ParameterName = "@Param1"
            ' The Integer id is sent as a 64-bit parameter. The same pattern is used in
            ' DeleteLogicoFornitore and ModFornitore.
            pID.DbType = DbType.Int64
            pID.Direction = ParameterDirection.Input
            pID.Value = id
            sqlCom.Parameters.Add(pID)

            Dim dbm As New dbInterface.dbInterface
            dbm.ConvertSqlCeToInterface(sqlCom)
            MsgBox("Fornitore eliminato con successo", MsgBoxStyle.Information)
        Catch ex As Exception
            CatchError(ex, sqlCom)
        End Try
    End Sub

    ''' <summary>
    ''' Soft delete: the row stays in the table with DEL='True'. N, FornitoreExist and RestituisciDT
    ''' then skip it, but CaricaDati and CaricaDatipiva can still load it.
    ''' </summary>
    Sub DeleteLogicoFornitore(ByVal id As Integer)
        Dim successText As String = "Fornitore eliminato con successo"
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            successText = "Supplier successfully eliminated"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            successText = "Proveedor eliminado con éxito"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            successText = "Fournisseur éliminé avec succès"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            successText = "Lieferant erfolgreich beseitigt"
        End If
        Dim sql As String = "UPDATE Fornitore SET DEL='True' WHERE ID =@Param1"
        Dim Conn As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        Dim sqlCom As New SqlServerCe.SqlCeCommand(sql, Conn)
        Try
            Dim pID As New SqlServerCe.SqlCeParameter()
            pID.ParameterName = "@Param1"
            pID.DbType = DbType.Int64
            pID.Direction = ParameterDirection.Input
            pID.Value = id
            sqlCom.Parameters.Add(pID)

            Dim dbm As New dbInterface.dbInterface
            dbm.ConvertSqlCeToInterface(sqlCom)
            MsgBox(successText, MsgBoxStyle.Information)

        Catch ex As Exception
            CatchError(ex, sqlCom)
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether a non-deleted supplier with the same PIVA exists in the centre Me.Centro.ID,
    ''' which can differ from the logged-in centre that AddNewFornitore stores. A count of 2 gives
    ''' True and, if msg is set, shows the warning. When no row comes back or an error occurs, value
    ''' stays Nothing and converts to False on return.
    ''' </summary>
    Function FornitoreExist(Optional msg As Boolean = True) As Boolean
        Dim existText As String = "Fornitore già esistente"
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            existText = "Provider already exist"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            existText = "Entonces proveedor"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            existText = "Ensuite, le fournisseur"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            existText = "Dann Lieferant"
        End If
        Dim value As Object
        Dim dbm As New dbInterface.dbInterface
        Dim sql As String
        sql = "SELECT COUNT(*) AS Expr1 FROM Fornitore WHERE (Piva = @Param1) AND (Centro =@Centro) AND (DEL='False')"
        Dim sqlCom As New SqlServerCe.SqlCeCommand(sql, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        sqlCom.Parameters.AddWithValue("@Param1", PIVA)
        sqlCom.Parameters.AddWithValue("@Centro", Centro.ID)
        Try
            Dim dt As DataTable = dbm.ConvertSqlCeToInterfaceDataTable(sqlCom)
            If dt.Rows.Count > 0 Then
                ' This is a late-bound comparison of the COUNT result with 0. Any non-zero count
                ' is treated as a duplicate.
                If dt.Rows(0)(0) = 0 Then
                    value = False
                Else
                    value = True
                    If msg Then MsgBox(existText, MsgBoxStyle.Exclamation)
                End If
            End If
        Catch ex As Exception
            CatchError(ex)
        End Try
        Return value
    End Function

    ''' <summary>
    ''' Overwrites the row whose ID is the argument, not Me.ID, with the current properties. Centro
    ''' and DEL are not in the SET list, so the centre and deletion flag stay unchanged. The success
    ''' box is always shown because there is no message argument.
    ''' </summary>
    Sub ModFornitore(ByVal id As Integer)
        Dim success As String = "Fornitore modificato con successo!"
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            success = "Supplier edited successfully!"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            success = "Proveedor editado correctamente!"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            success = "Fournisseur édité avec succès!"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            success = "Lieferant erfolgreich bearbeitet!"
        End If
        Dim Conn As New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString)
        ' The placeholders are out of numeric order: @Param12 is the ID in WHERE and @Param13 is
        ' Referente. Their ParameterName values below must match these names exactly.
        Dim sql As String = "UPDATE Fornitore SET Nome = @Param1, Piva =@Param2, Paese =@Param3, Città =@Param4, Indirizzo =@Param5, Provincia = @Param6, CAP =@Param7, Telefono =@Param8, Cellulare =@Param9, Fax = @Param10, Email =@Param11, Referente =@Param13, CF=@CF, Note=@note, InvioDef=@invDef WHERE ID=@Param12"
        Dim sqlCom As New SqlServerCe.SqlCeCommand(sql, Conn)
        Try
            Dim pNome As New SqlServerCe.SqlCeParameter()
            pNome.ParameterName = "@Param1"
            pNome.DbType = DbType.String
            pNome.Direction = ParameterDirection.Input
            pNome.Value = Nome
            sqlCom.Parameters.Add(pNome)

            Dim pPIVA As New SqlServerCe.SqlCeParameter()
            pPIVA.ParameterName = "@Param2"
            pPIVA.DbType = DbType.String
            pPIVA.Direction = ParameterDirection.Input
            pPIVA.Value = PIVA
            sqlCom.Parameters.Add(pPIVA)

            Dim pPaese As New SqlServerCe.SqlCeParameter()
            pPaese.ParameterName = "@Param3"
            pPaese.DbType = DbType.String
            pPaese.Direction = ParameterDirection.Input
            pPaese.Value = Paese
            sqlCom.Parameters.Add(pPaese)

            Dim pCitta As New SqlServerCe.SqlCeParameter()
            pCitta.ParameterName = "@Param4"
            pCitta.DbType = DbType.String
            pCitta.Direction = ParameterDirection.Input
            pCitta.Value = Città
            sqlCom.Parameters.Add(pCitta)

            Dim pIndirizzo As New SqlServerCe.SqlCeParameter()
            pIndirizzo.ParameterName = "@Param5"
            pIndirizzo.DbType = DbType.String
            pIndirizzo.Direction = ParameterDirection.Input
            pIndirizzo.Value = Indirizzo
            sqlCom.Parameters.Add(pIndirizzo)

            Dim pProvincia As New SqlServerCe.SqlCeParameter()
            pProvincia.ParameterName = "@Param6"
            pProvincia.DbType = DbType.String
            pProvincia.Direction = ParameterDirection.Input
            pProvincia.Value = Provincia
            sqlCom.Parameters.Add(pProvincia)

            Dim pCap As New SqlServerCe.SqlCeParameter()
            pCap.ParameterName = "@Param7"
            pCap.DbType = DbType.String
            pCap.Direction = ParameterDirection.Input
            pCap.Value = CAP
            sqlCom.Parameters.Add(pCap)

            Dim pTelefono As New SqlServerCe.SqlCeParameter()
            pTelefono.ParameterName = "@Param8"
            pTelefono.DbType = DbType.String
            pTelefono.Direction = ParameterDirection.Input
            pTelefono.Value = Telefono
            sqlCom.Parameters.Add(pTelefono)

            Dim pCellulare As New SqlServerCe.SqlCeParameter()
            pCellulare.ParameterName = "@Param9"
            pCellulare.DbType = DbType.String
            pCellulare.Direction = ParameterDirection.Input
            pCellulare.Value = Cellulare
            sqlCom.Parameters.Add(pCellulare)

            Dim pFax As New SqlServerCe.SqlCeParameter()
            pFax.ParameterName = "@Param10"
            pFax.DbType = DbType.String
            pFax.Direction = ParameterDirection.Input
            pFax.Value = Fax
            sqlCom.Parameters.Add(pFax)

            Dim pEmail As New SqlServerCe.SqlCeParameter()
            pEmail.ParameterName = "@Param11"
            pEmail.DbType = DbType.String
            pEmail.Direction = ParameterDirection.Input
            pEmail.Value = Email
            sqlCom.Parameters.Add(pEmail)

            Dim pId As New SqlServerCe.SqlCeParameter()
            pId.ParameterName = "@Param12"
            pId.DbType = DbType.Int64
            pId.Direction = ParameterDirection.Input
            pId.Value = id
            sqlCom.Parameters.Add(pId)

            Dim pRef As New SqlServerCe.SqlCeParameter()
            pRef.ParameterName = "@Param13"
            pRef.DbType = DbType.String
            pRef.Direction = ParameterDirection.Input
            pRef.Value = Referente
            sqlCom.Parameters.Add(pRef)

            sqlCom.Parameters.AddWithValue("@CF", CF)
            sqlCom.Parameters.AddWithValue("@note", Note)
            sqlCom.Parameters.AddWithValue("@invDef", invioDefault)

            Dim dbm As New dbInterface.dbInterface
            dbm.ConvertSqlCeToInterface(sqlCom)
            MsgBox(success, MsgBoxStyle.Information)
        Catch ex As Exception
            CatchError(ex, sqlCom)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the active suppliers of the logged-in user's centre for display, with ID as the last
    ''' column. CF, Referente, Note and InvioDef are not selected. If the query fails, the empty
    ''' DataTable created at the start is returned.
    ''' </summary>
    Function RestituisciDT() As DataTable
        Dim dt As New DataTable
        ' The command uses the shared Conn object directly, where the other methods build a new
        ' connection from its connection string.
        Dim sqlCom As New SqlServerCe.SqlCeCommand("SELECT Nome, Piva, Paese, Città, Indirizzo, Provincia, CAP, Telefono, Cellulare, Fax, Email, ID FROM Fornitore WHERE Centro=@Centro AND (DEL='False') ", Conn)
        sqlCom.Parameters.AddWithValue("@Centro", UtenteLoggato.CodiceCentro)
        Try
            Dim dbm As New dbInterface.dbInterface
            dt = dbm.ConvertSqlCeToInterfaceDataTable(sqlCom)
        Catch ex As Exception
            CatchError(ex, sqlCom)
        End Try
        Return dt
    End Function

End Class
