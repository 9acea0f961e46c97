' Loads, checks, saves and queries promotions in the Promo table, with their linked items read
' from Promo_Ogg. The constructors or CaricaDati fill the auto-property backing fields, Controllo
' checks them, AggiungiPromo and ModificaPromo write them back, and EliminaPromo only flags the
' row as deleted. Most methods choose a provider from the global serverMode: True builds a
' SqlClient connection from the server settings, otherwise a SqlCe connection comes from Conn, and
' the command is then run through dbInterface. Each of the four writers clears
' dtPublic._DtPromoPublic once it reaches its command. Option Compare Text makes the string tests
' here case-insensitive, including the culture-name checks.
Option Compare Text

Public Class Promo

    Public Sub New()
        ' Starts at 100 in both constructors. After that only CaricaDati changes this field:
        ' AggiungiPromo and ModificaPromo do not write it, and UpdateScontoMax changes the stored
        ' column without touching the field.
        Me._scontomax = 100

        Me._Nome = ""
        Me._Descrizione = ""
        ' Both validity bounds default to today and SempreValida to True, so a new promo counts as
        ' always valid until the caller sets a range.
        Me._Validità1 = DateAndTime.Today.Date
        Me._Validità2 = DateAndTime.Today.Date
        Me._SempreValida = True
        Me._Prezzo = 0
        ' A Centro object is created here so CaricaDati can later set its ID on an existing
        ' instance.
        Me._Centro = New Centro
        Me._ID = 0
    End Sub
    ''' <summary>
    ''' ID defaults to 0, the same value the parameterless constructor uses; AggiungiPromo does not
    ''' send ID to the insert.
    ''' </summary>
    Public Sub New(ByVal nome As String, ByVal descrizione As String, ByVal validità1 As Date, ByVal validità2 As Date, ByVal prezzo As Decimal, ByVal semprevalida As Boolean, ByVal Centro As Centro, Optional ID As Integer = 0)
        Me._scontomax = 100

        Me._Nome = nome
        Me._Descrizione = descrizione
        Me._Validità1 = validità1
        Me._Validità2 = validità2
        Me._SempreValida = semprevalida
        Me._Prezzo = prezzo
        Me._Centro = Centro
        Me._ID = ID
    End Sub

    ''' <summary>
    ''' Shows one warning box for the first rule that fails and returns False. An empty name is
    ''' checked before the price. A price of 0 passes, while any negative price fails. Under VB
    ''' string comparison a Nothing name also equals "" and fails.
    ''' </summary>
    Public Function Controllo() As Boolean
        Dim msgWarning1 = "Attenzione: campo nome vuoto non permesso !"
        Dim msgWarning2 = "Attenzione: inserire prezzo valido !"
        ' A translation is picked only when the culture name equals "en", "es", "fr" or "de"; any
        ' other name keeps the Italian text set above.
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            msgWarning1 = "Warning: empty name field not allowed!"
            msgWarning2 = "Warning: Enter valid price!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            msgWarning1 = "Advertencia: Campo de nombre vacío no está permitido!"
            msgWarning2 = "Advertencia: Anote el precio válido!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            msgWarning1 = "Attention: nom de champ ne peut être vide!"
            msgWarning2 = "Attention: Entrez le prix valide!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            msgWarning1 = "Warnung: Feld leer Name ist nicht erlaubt!"
            msgWarning2 = "Warnung: Geben Sie eine gültige Preis!"
        End If
        If Me._Nome = "" Then
            MsgBox(msgWarning1, MsgBoxStyle.Exclamation)
            Return False
        ElseIf Me._Prezzo < 0 Then
            MsgBox(msgWarning2, MsgBoxStyle.Exclamation)
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Loads a promo by ID, always through SqlCe and Conn whatever serverMode says. Each returned
    ''' row is copied by the DataRow overload, so with no match the object is left unchanged.
    ''' </summary>
    Public Sub CaricaDati(ByVal ID As Integer)

        Dim db As New dbInterface.dbInterface

        Dim query As String = "SELECT Promo.* " _
                              & "FROM Promo WHERE ID = @ID"

        Dim SelectCom As New SqlServerCe.SqlCeCommand(query, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        SelectCom.Parameters.AddWithValue("@ID", ID)

        Try
            Dim dt As DataTable = db.ConvertSqlCeToInterfaceDataTable(SelectCom)

            For Each r As DataRow In dt.Rows
                ' If several rows came back, the last one copied is what remains in the fields.
                CaricaDati(r)
            Next
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

    End Sub
    ''' <summary>
    ''' Copies the row into the backing fields one column at a time. If a conversion throws, for
    ''' example on a DBNull, the fields already copied keep their new values and the rest keep their
    ''' old ones before CatchError runs.
    ''' </summary>
    Public Sub CaricaDati(ByVal reader As DataRow)

        Try
            Me._ID = reader("ID")
            Me._Nome = reader("Nome")
            Me._Descrizione = reader("Descrizione")
            Me._Validità1 = reader("Validità1")
            Me._Validità2 = reader("Validità2")
            Me._Prezzo = reader("Prezzo")
            Me._SempreValida = reader("SempreValida")
            Me._scontomax = reader("scontomax")
            ' Only the ID of the Centro already held is set; its other members are not loaded
            ' here.
            Me._Centro.ID = reader("Centro")

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a new row. The center comes from UtenteLoggato.CodiceCentro, not from the Centro
    ''' property, and ID and scontomax are not sent.
    ''' </summary>
    Public Sub AggiungiPromo()

        Dim msgSuccess = "Promo aggiunta con successo!"
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            msgSuccess = "Promo added successfully!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            msgSuccess = "Promo añadido correctamente!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            msgSuccess = "Promo ajouté avec succès!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            msgSuccess = "Promo erfolgreich hinzugefügt!"
        End If
        Dim connection As IDbConnection
        Dim command As IDbCommand
        Dim dataAdapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            ' serverMode True builds a SqlClient connection string from the global server
            ' settings; otherwise the SqlCe connection string in Conn is used. The command is
            ' later replaced by connection.CreateCommand so it matches the chosen provider.
            If serverMode = True Then
                connection = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                command = New SqlClient.SqlCommand
                dataAdapter = New SqlClient.SqlDataAdapter
            Else
                connection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                command = New SqlServerCe.SqlCeCommand
                dataAdapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
            ' Leaving here skips both the insert and the Finally below, so the cache is not
            ' cleared in this case.
            Exit Sub
        End Try

        Dim qry As String
        ' DEL is written as the literal 'False'. The read queries filter on this flag, and
        ' EliminaPromo sets it to 'True'.
        qry = "INSERT INTO Promo (Nome, Descrizione, Validità1, Validità2, Prezzo,Centro,DEL,SempreValida) VALUES (@Param1,@Param2,@Param3,@Param4,@Param5,@Centro,'False',@SempreValida)"
        command = connection.CreateCommand
        command.CommandText = qry
        command.CommandType = CommandType.Text
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", Me._Nome, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param2", Me._Descrizione, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param3", Me._Validità1, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param4", Me._Validità2, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param5", Me._Prezzo, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@SempreValida", Me._SempreValida, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", UtenteLoggato.CodiceCentro, command))

        Try
            ' Errors from the insert go to CatchError instead of reaching the caller. The Finally
            ' still clears dtPublic._DtPromoPublic.
            db.EseguiNonQuery(command)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            dtPublic._DtPromoPublic = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites the row whose ID is the argument, not Me._ID, with the current name, description,
    ''' validity, price and SempreValida fields. Centro, DEL and scontomax in that row are left as
    ''' they are.
    ''' </summary>
    Public Sub ModificaPromo(ID As Integer)
        Dim msgSuccess = "Modifica effettuata con successo!"
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            msgSuccess = "Changes you make with success!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            msgSuccess = "Los cambios que realiza con éxito!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            msgSuccess = "Les modifications que vous faites avec succès!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            msgSuccess = "Änderungen, die Sie mit Erfolg!"
        End If
        Dim connection As IDbConnection
        Dim command As IDbCommand
        Dim dataAdapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode = True Then
                connection = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                command = New SqlClient.SqlCommand
                dataAdapter = New SqlClient.SqlDataAdapter
            Else
                connection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                command = New SqlServerCe.SqlCeCommand
                dataAdapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

        Dim qry As String
        qry = "UPDATE Promo SET Nome=@Nome, Descrizione=@Descrizione, Validità1=@Validità1, Validità2=@Validità2, Prezzo=@Prezzo, SempreValida=@SempreValida WHERE ID=@ID "
        command = connection.CreateCommand
        command.CommandText = qry
        command.CommandType = CommandType.Text
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Nome", Me._Nome, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Descrizione", Me._Descrizione, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Validità1", Me._Validità1, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Validità2", Me._Validità2, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Prezzo", Me._Prezzo, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@SempreValida", Me._SempreValida, command))
        ' @ID comes from the argument, so the caller decides which row is changed even if this
        ' object was loaded from another one.
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@ID", ID, command))

        Try
            db.EseguiNonQuery(command)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            dtPublic._DtPromoPublic = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Soft delete: the row stays in Promo with DEL='True'. VisualizzaPromoInDS and
    ''' PromoCompatibiliAdElemento then leave it out through their DEL='False' filters, while
    ''' ReturnDtPromoWithValTeorico and the Promo_Ogg queries have no such filter.
    ''' </summary>
    Public Sub EliminaPromo(ID As Integer)

        Dim connection As IDbConnection
        Dim command As IDbCommand
        Dim dataAdapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode = True Then
                connection = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                command = New SqlClient.SqlCommand
                dataAdapter = New SqlClient.SqlDataAdapter
            Else
                connection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                command = New SqlServerCe.SqlCeCommand
                dataAdapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

        Dim qry As String
        qry = "UPDATE Promo SET DEL='True' WHERE ID =@Param1"
        command = connection.CreateCommand
        command.CommandText = qry
        command.CommandType = CommandType.Text
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Param1", ID, command))

        Try
            db.EseguiNonQuery(command)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
            dtPublic._DtPromoPublic = Nothing
        End Try

    End Sub

    '-----------------------------------------------------------------------------
    '-----------------Operazioni post interfaccia---------------------------
    '-----------------------------------------------------------------------------
    Public Function VisualizzaPromoInDS(Optional _origin As String = "main") As DataSet


        ' Returns the non-deleted promos of UtenteLoggato.CodiceCentro as a DataSet. If
        ' RestituisciDataSet throws, ds stays Nothing and Nothing is returned.
        Dim ds As DataSet
        Dim connection As IDbConnection
        Dim command As IDbCommand
        Dim dataAdapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode = True Then
                connection = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                command = New SqlClient.SqlCommand
                dataAdapter = New SqlClient.SqlDataAdapter
            Else
                connection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                command = New SqlServerCe.SqlCeCommand
                dataAdapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

        Dim query As String
        query = "SELECT Promo.* " _
                & "FROM Promo " _
                & "WHERE Centro=@Centro AND DEL='False'"

        command = connection.CreateCommand
        command.CommandText = query
        command.CommandType = CommandType.Text
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", UtenteLoggato.CodiceCentro, command))

        Try
            ds = New dbInterface.dbInterface().RestituisciDataSet(command, dataAdapter)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Puts each promo's own price next to the sum of its items, both with tax added: treatments
    ''' use the global PercIVA, and products use their own Aliquota.
    ''' </summary>
    Public Function ReturnDtPromoWithValTeorico() As DataTable

        ' The factor is turned into text for the SQL string, and any comma becomes a dot so a
        ' culture that writes 1,22 still yields the literal 1.22. Example: PercIVA 22 gives 1 +
        ' 0.22 = 1.22.
        Dim perciva As String = (1 + (PercIVA / 100)).ToString.Replace(",", ".")

        Dim query As String
        ' The inner join drops promos with no Promo_Ogg rows. Each item row joins Trattamento or
        ' Prodotto according to its Prodotto flag, and COALESCE turns a missing side into 0.
        ' Example with factor 1.22: promo price 100 becomes 122; a treatment at 50 with Qta 2
        ' gives 122 and a product at 10 with Qta 1 and Aliquota 10 gives 11, so PrezzoTEorico is
        ' 133. No DEL or center filter applies.
        query = "
Select Promo.ID, Promo.Prezzo * " & perciva & " AS Prezzo, 
COALESCE(SUM((Trattamento.Prezzo*Promo_Ogg.Qta)* " & perciva & "),0) + COALESCE(SUM((Prodotto.Prezzo*Promo_Ogg.Qta) * (1+(Prodotto.Aliquota/100))),0) As PrezzoTEorico 
From Promo 
inner join Promo_ogg on Promo_Ogg.ID_Promo = Promo.ID 
left outer join Trattamento on Trattamento.ID = Promo_Ogg.ID_Oggetto AND Promo_Ogg.Prodotto='False' 
left outer join Prodotto on Prodotto.ID = Promo_Ogg.ID_Oggetto AND Promo_Ogg.Prodotto='True' 
GROUP BY PRomo.ID, Promo.Prezzo 
"

        ' Runs through SQLQuery instead of the serverMode switch used by the other readers.
        Return New SQLQuery().RestituisciDataTable(query)


    End Function

    ''' <summary>
    ''' Replays a caller-built SqlCe command on the provider chosen by serverMode. The command text
    ''' runs unchanged on whichever engine is selected, and only each parameter's name and value are
    ''' copied, not its type or size.
    ''' </summary>
    Public Function VisualizzaPromoInDS(Query As SqlServerCe.SqlCeCommand) As DataSet

        Dim ds As DataSet
        Dim connection As IDbConnection
        Dim command As IDbCommand
        Dim dataAdapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode = True Then
                connection = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                command = New SqlClient.SqlCommand
                dataAdapter = New SqlClient.SqlDataAdapter
            Else
                connection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                command = New SqlServerCe.SqlCeCommand
                dataAdapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

        Dim qry As String
        qry = Query.CommandText

        command = connection.CreateCommand
        command.CommandText = qry
        command.CommandType = CommandType.Text

        Try
            For Each p As SqlServerCe.SqlCeParameter In Query.Parameters
                command.Parameters.Add(New dbInterface.dbInterface().CreaParameter(p.ParameterName, p.Value, command))
            Next

            ds = New dbInterface.dbInterface().RestituisciDataSet(command, dataAdapter)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Returns every Promo_Ogg row of one promo, products and treatments alike. dt starts as an
    ''' empty table, so if RestituisciDataTable throws, an empty table is returned instead of
    ''' Nothing.
    ''' </summary>
    Public Function ProdottiCollegati(IDPromo As Integer) As DataTable

        Dim dt As DataTable = New DataTable
        Dim connection As IDbConnection
        Dim command As IDbCommand
        Dim dataAdapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode = True Then
                connection = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                command = New SqlClient.SqlCommand
                dataAdapter = New SqlClient.SqlDataAdapter
            Else
                connection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                command = New SqlServerCe.SqlCeCommand
                dataAdapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

        Dim qry As String
        qry = "SELECT Promo_Ogg.* FROM Promo_Ogg WHERE ID_Promo=@IDPromo"
        command = connection.CreateCommand
        command.CommandText = qry
        command.CommandType = CommandType.Text
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@IDPromo", IDPromo, command))

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(command, dataAdapter)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
        Return dt

    End Function

    ''' <summary>
    ''' Works like ProdottiCollegati but with no promo filter, so items of deleted promos are
    ''' included too.
    ''' </summary>
    Public Function DTPromoOgg() As DataTable

        Dim dt As DataTable = New DataTable
        Dim connection As IDbConnection
        Dim command As IDbCommand
        Dim dataAdapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode = True Then
                connection = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                command = New SqlClient.SqlCommand
                dataAdapter = New SqlClient.SqlDataAdapter
            Else
                connection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                command = New SqlServerCe.SqlCeCommand
                dataAdapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

        Dim qry As String
        qry = "SELECT Promo_Ogg.* FROM Promo_Ogg"
        command = connection.CreateCommand
        command.CommandText = qry
        command.CommandType = CommandType.Text

        Try
            dt = New dbInterface.dbInterface().RestituisciDataTable(command, dataAdapter)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
        Return dt

    End Function

    ''' <summary>
    ''' Lists promos of CentroUtente.ID that contain treatment idTrattamento and can be used now.
    ''' The other readers use UtenteLoggato.CodiceCentro for the center instead.
    ''' </summary>
    Public Function PromoCompatibiliAdElemento(idTrattamento As Integer) As DataTable
        Dim DT As DataTable = New DataTable
        Dim connection As IDbConnection
        Dim command As IDbCommand
        Dim dataAdapter As IDbDataAdapter
        Dim db As New dbInterface.dbInterface
        Try
            If serverMode = True Then
                connection = New SqlClient.SqlConnection("Initial catalog=" & serverDbName & ";Data Source=" & serverIP & "\" & serverIstance & ";User Id=" & serverUser & ";Password=" & serverPass & ";Connection Lifetime=100")
                command = New SqlClient.SqlCommand
                dataAdapter = New SqlClient.SqlDataAdapter
            Else
                connection = New SqlServerCe.SqlCeConnection(Conn.ConnectionString)
                command = New SqlServerCe.SqlCeCommand
                dataAdapter = New SqlServerCe.SqlCeDataAdapter
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try

        Dim qry As String
        ' AND binds tighter than OR, so the WHERE has two groups: always-valid promos, or promos
        ' whose range covers the current moment. The upper bound adds one day so the whole end
        ' date counts: with Validità2 on the 10th at midnight, a promo matches until midnight at
        ' the end of the 10th. Prezzo adds the Impostazioni.IVA percent, so 100 at 22 gives 122.
        ' Inter uses CONVERT style 105 (dd-mm-yyyy). The CROSS JOIN gives one result row per
        ' Impostazioni row.
        qry = "Select Promo.ID, Promo.Nome, Promo.Descrizione, Promo.Validità1, Promo.Validità2,(Promo.Prezzo + (Promo.Prezzo*Impostazioni.IVA/100)) As Prezzo, Promo.Centro,Promo.DEL, Promo.SempreValida, Case SempreValida When 'True' THEN 'SI' ELSE 'NO' END AS Sempre, CASE SempreValida WHEN 'False' THEN 'Dal ' + CONVERT(NVARCHAR, Validità1, 105) + ' al ' + CONVERT(NVARCHAR,Validità2,105) ELSE '' END AS Inter, scontomax FROM Promo CROSS JOIN Impostazioni INNER JOIN Promo_Ogg ON Promo.ID = Promo_Ogg.ID_Promo WHERE (Promo.Centro = @Centro) AND (Promo.DEL = 'False') AND (Promo.SempreValida = 'True') AND (Promo_Ogg.Prodotto = 'False') AND (Promo_Ogg.ID_Oggetto = @el) OR (Promo.Centro = @Centro) AND (Promo.DEL = 'False') AND (Promo_Ogg.Prodotto = 'False') AND (Promo_Ogg.ID_Oggetto = @el) AND (Promo.Validità1 <= GETDATE() AND GETDATE() < DATEADD(day, 1, Promo.Validità2))"
        command = connection.CreateCommand
        command.CommandText = qry
        command.CommandType = CommandType.Text
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@Centro", CentroUtente.ID, command))
        command.Parameters.Add(New dbInterface.dbInterface().CreaParameter("@el", idTrattamento, command))

        Try
            DT = New dbInterface.dbInterface().RestituisciDataTable(command, dataAdapter)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
        Return DT

    End Function


    ''' <summary>
    ''' Writes scontomax for one promo straight to SqlCe through SQLQuery, whatever serverMode says,
    ''' and leaves this object's field unchanged. No range check is made, so any integer is stored.
    ''' </summary>
    Public Sub UpdateScontoMax(scontomax As Integer, idPr As Integer)
        Dim command As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand("update Promo set scontomax = @scontomax where ID = @ID", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        command.Parameters.AddWithValue("@scontomax", scontomax)
        command.Parameters.AddWithValue("@ID", idPr)
        Dim sql As New SQLQuery
        sql.EseguiNonQuery(command)
        ' With no Try here, the cache is cleared only when EseguiNonQuery returns normally, unlike
        ' the Finally blocks in the other writers.
        dtPublic._DtPromoPublic = Nothing
    End Sub


#Region " PROPERTY "

    ''' <summary>
    ''' The methods above read and write these auto-properties through their hidden backing fields
    ''' (_ID, _Nome and so on). Setting a property or its field changes the same storage.
    ''' </summary>
    Public Property ID As Integer

    Public Property Nome As String

    Public Property Descrizione As String

    Public Property Validità1 As Date

    Public Property Validità2 As Date

    Public Property Prezzo As Decimal

    Public Property SempreValida As Boolean

    Public Property Centro As Centro

    Public Property scontomax As Integer


#End Region


End Class
