' Holds one centre's address and contact record and moves it between the application and the
' Centro table, using the shared connection and this instance's SQLQuery helper. Neither
' AggiungiADB nor Modifica validates the fields, so a caller that needs the checks in Controlla
' must call it first. Deletion has two paths: Elimina removes the row, while EliminaLogico sets
' DEL so that RestituisciDataSet, which reads only DEL='False' rows, stops listing it. CaricaDati
' fills the properties from one row chosen by ID, and ReturnStringaCentro formats them as one
' display line. Option Compare Text makes the = string comparisons in this file case-insensitive.
Option Compare Text
Imports IxneTo.ModuloImpostazioni

Public Class Centro
    ''' <summary>
    ''' Starts at 1, and the parameterless constructor sets it to 1 again, while the full
    ''' constructor takes whatever ID it is given.
    ''' </summary>
    Public Property ID As Integer = 1
    ''' <summary>
    ''' Each instance owns its own SQLQuery, and every insert, update, delete and select below runs
    ''' through it.
    ''' </summary>
    Dim sqlengine As New SQLQuery
    Public Property Codice As String = ""
    Public Property Indirizzo As String = ""
    Public Property Provincia As String = ""
    Public Property Città As String = ""
    Public Property CAP As String = ""
    Public Property Civico As String = ""
    Public Property Telefono1 As String = ""
    Public Property Telefono2 As String = ""
    Public Property Email As String = ""
    Public Property Paese As String = ""
    Public Sub New()
        ID = 1
    End Sub
    ''' <summary>
    ''' An omitted ID arrives as Nothing, which for Integer is 0, so a centre built without one has
    ''' ID 0 rather than the default 1.
    ''' </summary>
    Public Sub New(ByVal codice As String, ByVal indirizzo As String, ByVal provincia As String, ByVal città As String, ByVal cap As String, ByVal civico As String, ByVal telefono1 As String, ByVal telefono2 As String, ByVal email As String, Optional ByVal ID As Integer = Nothing, Optional paese As String = "")
        Me.Codice = codice
        Me.Indirizzo = indirizzo
        Me.Provincia = provincia
        Me.Città = città
        Me.CAP = cap
        Me.Civico = civico
        Me.Telefono1 = telefono1
        Me.Telefono2 = telefono2
        Me.Email = email
        Me.Paese = paese
        Me.ID = ID
    End Sub
    ''' <summary>
    ''' Returns True only when every check passes, and the warning text follows the current thread
    ''' culture.
    ''' </summary>
    Public Function Controlla() As Boolean
        Dim Indir = "Inserire l'indirizzo correttamente! (Ind., Città, Prov., CAP)"
        Dim capwrong = "CAP errato!"
        Dim numero = "Inserire almeno un recapito telefonico!"
        Dim EMailNo = "Inserire Email!"
        ' Only a culture whose Name is exactly en, es, fr or de switches the messages; any other
        ' name keeps the Italian ones.
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            Indir = "Enter the address correctly! (Address, City, State, Zip)"
            capwrong = "Zip Wrong!"
            numero = "Enter at least one phone number!"
            EMailNo = "Enter your email!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            Indir = "Introduzca la dirección correcta! (Dirección, ciudad, estado, código postal)"
            capwrong = "Código postal mal!"
            numero = "Introduzca al menos un número de teléfono!"
            EMailNo = "Ingrese su correo electrónico!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            Indir = "Entrez l'adresse correctement! (Adresse, Ville, État, code postal)"
            capwrong = "Code postal Faux!"
            numero = "Entrez au moins un numéro de téléphone!"
            EMailNo = "Entrez votre email!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            Indir = "Geben Sie die Adresse richtig! (Adresse, Stadt, Bundesland, Postleitzahl)"
            capwrong = "Postleitzahl Falsch!"
            numero = "Geben Sie mindestens eine Telefonnummer an!"
            EMailNo = "Geben Sie einfach Ihre E-Mail!"
        End If
        ' The checks run in order and stop at the first failure, which shows an exclamation box
        ' (style 48) and returns False. These three fields are compared untrimmed, so a value made
        ' only of spaces passes here.
        If Indirizzo = "" Or CAP = "" Or Città = "" Then MsgBox(Indir, 48) : Return False
        ' Provincia is required only when no country is given; with Paese set, an empty Provincia
        ' is accepted.
        If Trim(Paese) = "" Then
            If Trim(Provincia) = "" Then MsgBox(Indir, 48) : Return False
        End If

        ' CAP length is enforced only when the currency symbol is €: with € a CAP of 1234 fails
        ' and 12345 passes, and under any other symbol no length is checked.
        If ModuloImpostazioni.SimboloValuta = "€" And Not CAP.Length = 5 Then MsgBox(capwrong, 48) : Return False

        ' Either phone number is enough; the check fails only when both are empty.
        If Telefono1 = "" And Telefono2 = "" Then MsgBox(numero, 48) : Return False
        If Email = "" Then MsgBox(EMailNo, 48) : Return False

        Return True
    End Function
    Public Sub AggiungiADB()
        ' New rows are written with DEL 'False' so that RestituisciDataSet lists them. The ID
        ' column is not supplied and is not read back, so this object's ID is unchanged after the
        ' insert.
        Dim CommandString As String = "INSERT INTO Centro (CodiceCentro, Indirizzo, Provincia, Città, CAP, Civico, Telefono1, Telefono2, Email, Paese, DEL) VALUES (@Param1,@Param2,@Param3,@Param4,@Param5,@Param6,@Param7,@Param8,@Param9,@Paese,'False')"
        Dim cmd As New SqlServerCe.SqlCeCommand(CommandString, Conn)
        Try
            Dim Param1 As New SqlServerCe.SqlCeParameter
            Param1.ParameterName = "@Param1"
            Param1.DbType = DbType.String
            Param1.Direction = ParameterDirection.Input
            Param1.Value = Codice
            cmd.Parameters.Add(Param1)
            Dim Param2 As New SqlServerCe.SqlCeParameter
            Param2.ParameterName = "@Param2"
            Param2.DbType = DbType.String
            Param2.Direction = ParameterDirection.Input
            Param2.Value = Indirizzo
            cmd.Parameters.Add(Param2)
            Dim Param3 As New SqlServerCe.SqlCeParameter
            Param3.ParameterName = "@Param3"
            Param3.DbType = DbType.String
            Param3.Direction = ParameterDirection.Input
            Param3.Value = Provincia
            cmd.Parameters.Add(Param3)
            Dim Param4 As New SqlServerCe.SqlCeParameter
            Param4.ParameterName = "@Param4"
            Param4.DbType = DbType.String
            Param4.Direction = ParameterDirection.Input
            Param4.Value = Città
            cmd.Parameters.Add(Param4)
            Dim Param5 As New SqlServerCe.SqlCeParameter
            Param5.ParameterName = "@Param5"
            Param5.DbType = DbType.String
            Param5.Direction = ParameterDirection.Input
            Param5.Value = CAP
            cmd.Parameters.Add(Param5)
            Dim Param6 As New SqlServerCe.SqlCeParameter
            Param6.ParameterName = "@Param6"
            Param6.DbType = DbType.String
            Param6.Direction = ParameterDirection.Input
            Param6.Value = Civico
            cmd.Parameters.Add(Param6)
            Dim Param7 As New SqlServerCe.SqlCeParameter
            Param7.ParameterName = "@Param7"
            Param7.DbType = DbType.String
            Param7.Direction = ParameterDirection.Input
            Param7.Value = Telefono1
            cmd.Parameters.Add(Param7)
            Dim Param8 As New SqlServerCe.SqlCeParameter
            Param8.ParameterName = "@Param8"
            Param8.DbType = DbType.String
            Param8.Direction = ParameterDirection.Input
            Param8.Value = Telefono2
            cmd.Parameters.Add(Param8)
            Dim Param9 As New SqlServerCe.SqlCeParameter
            Param9.ParameterName = "@Param9"
            Param9.DbType = DbType.String
            Param9.Direction = ParameterDirection.Input
            Param9.Value = Email
            cmd.Parameters.Add(Param9)
            cmd.Parameters.AddWithValue("@Paese", Paese)
            ' On success an information box (style 64) is shown; any exception from building or
            ' running the command goes to CatchError instead, and no success message appears.
            sqlengine.EseguiNonQuery(cmd)

            MsgBox("Centro aggiunto con successo!", 64)

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
        End Try
    End Sub
    Public Sub Elimina(ID As Integer)
        Dim CommandString As String
        ' Removes the row outright, unlike EliminaLogico, which keeps it and only hides it from
        ' RestituisciDataSet.
        CommandString = "DELETE FROM Centro WHERE ID =@Param1"
        Dim cmd As New SqlServerCe.SqlCeCommand(CommandString, Conn)
        Try
            Dim Param1 As New SqlServerCe.SqlCeParameter
            Param1.ParameterName = "@Param1"
            Param1.DbType = DbType.Int64
            Param1.Direction = ParameterDirection.Input
            Param1.Value = ID
            cmd.Parameters.Add(Param1)
            sqlengine.EseguiNonQuery(cmd)
            ' The success message appears even if no row had that ID, since the result of
            ' EseguiNonQuery is not checked.
            MsgBox("Centro eliminato con successo", 64)
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
        End Try
    End Sub
    Public Sub EliminaLogico(ID As Integer)
        ' Soft delete: the row stays in the table with DEL set to 'True', so CaricaDati can still
        ' load it by ID while RestituisciDataSet omits it.
        Dim CommandString As String = "UPDATE Centro SET DEL = 'True' WHERE ID =@Param1"
        Dim Cmd As New SqlServerCe.SqlCeCommand(CommandString, IxneTo.ModuloAccesso.Conn)
        Try
            Dim param1 As New SqlServerCe.SqlCeParameter
            param1.ParameterName = "@Param1"
            param1.DbType = DbType.Int64
            param1.Direction = ParameterDirection.Input
            param1.Value = ID
            Cmd.Parameters.Add(param1)
            sqlengine.EseguiNonQuery(Cmd)
            MsgBox("Centro eliminato con successo", 64)

        Catch ex As Exception
            CatchError(ex, Cmd, "")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Pass False to skip the confirmation box; errors still go to CatchError either way.
    ''' </summary>
    Public Sub Modifica(Optional message As Boolean = True)
        Dim messaggio = "Centro modificato con successo!"
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            messaggio = "Modified center successfully!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            messaggio = "Centro modificado correctamente!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            messaggio = "Centre modifié avec succès!"
        ElseIf System.Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            messaggio = "Modifizierte Mittel erfolgreich!"
        End If
        ' Overwrites every column except DEL on the row matching this object's ID, so the
        ' properties must be loaded with CaricaDati or set in full beforehand, or blank values
        ' replace the stored ones.
        Dim CommandString As String = "UPDATE Centro SET CodiceCentro = @Param1, Indirizzo = @Param2, Provincia = @Param3, Città = @Param4, CAP =@Param5, Civico =@Param6, Telefono1 =@Param7, Telefono2=@Param8, Email=@Param9, Paese=@Paese WHERE ID=@ID"
        Dim Cmd As New SqlServerCe.SqlCeCommand(CommandString, IxneTo.ModuloAccesso.Conn)
        Try
            Dim param1 As New SqlServerCe.SqlCeParameter
            param1.ParameterName = "@Param1"
            param1.DbType = DbType.String
            param1.Direction = ParameterDirection.Input
            param1.Value = Codice
            Cmd.Parameters.Add(param1)
            Dim param2 As New SqlServerCe.SqlCeParameter
            param2.ParameterName = "@Param2"
            param2.DbType = DbType.String
            param2.Direction = ParameterDirection.Input
            param2.Value = Indirizzo
            Cmd.Parameters.Add(param2)
            Dim param3 As New SqlServerCe.SqlCeParameter
            param3.ParameterName = "@Param3"
            param3.DbType = DbType.String
            param3.Direction = ParameterDirection.Input
            param3.Value = Provincia
            Cmd.Parameters.Add(param3)
            Dim param4 As New SqlServerCe.SqlCeParameter
            param4.ParameterName = "@Param4"
            param4.DbType = DbType.String
            param4.Direction = ParameterDirection.Input
            param4.Value = Città
            Cmd.Parameters.Add(param4)
            Dim param5 As New SqlServerCe.SqlCeParameter
            param5.ParameterName = "@Param5"
            param5.DbType = DbType.String
            param5.Direction = ParameterDirection.Input
            param5.Value = CAP
            Cmd.Parameters.Add(param5)
            Dim param6 As New SqlServerCe.SqlCeParameter
            param6.ParameterName = "@Param6"
            param6.DbType = DbType.String
            param6.Direction = ParameterDirection.Input
            param6.Value = Civico
            Cmd.Parameters.Add(param6)
            Dim param7 As New SqlServerCe.SqlCeParameter
            param7.ParameterName = "@Param7"
            param7.DbType = DbType.String
            param7.Direction = ParameterDirection.Input
            param7.Value = Telefono1
            Cmd.Parameters.Add(param7)
            Dim param8 As New SqlServerCe.SqlCeParameter
            param8.ParameterName = "@Param8"
            param8.DbType = DbType.String
            param8.Direction = ParameterDirection.Input
            param8.Value = Telefono2
            Cmd.Parameters.Add(param8)
            Dim param9 As New SqlServerCe.SqlCeParameter
            param9.ParameterName = "@Param9"
            param9.DbType = DbType.String
            param9.Direction = ParameterDirection.Input
            param9.Value = Email
            Cmd.Parameters.Add(param9)
            Dim paramID As New SqlServerCe.SqlCeParameter
            paramID.ParameterName = "@ID"
            paramID.DbType = DbType.String
            paramID.Direction = ParameterDirection.Input
            paramID.Value = ID
            Cmd.Parameters.Add(paramID)
            Cmd.Parameters.AddWithValue("@Paese", Paese)
            sqlengine.EseguiNonQuery(Cmd)
            If message Then MsgBox(messaggio, 64)
        Catch ex As Exception
            CatchError(ex, Cmd, "")
        End Try
    End Sub
    Public Sub CaricaDati(ID As Integer)
        Dim DBini As New dbInterface.dbInterface
        Dim str = "SELECT Centro.* FROM Centro WHERE ID = @Param1"
        ' Runs on a new connection built from the shared connection's string rather than on Conn
        ' itself.
        Dim cmd = New SqlServerCe.SqlCeCommand(str, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@Param1", ID)
        Try
            Dim dt = sqlengine.RestituisciDataTable(cmd)

            ' If no row matches, nothing is assigned and the object keeps its previous values,
            ' including its ID.
            If dt.Rows.Count > 0 Then
                Dim r As DataRow = dt.Rows(0)
                Me.ID = ID
                Codice = r.Item("CodiceCentro")
                Indirizzo = r.Item("Indirizzo")
                Provincia = r.Item("Provincia")
                Città = r.Item("Città")
                CAP = r.Item("CAP")
                Civico = r.Item("Civico")
                Telefono1 = r.Item("Telefono1")
                Telefono2 = r.Item("Telefono2")
                Email = r.Item("Email")
                ' Paese is the only column checked for DBNull; when it is null the previous Paese
                ' value is kept.
                If Not IsDBNull(r.Item("Paese")) Then Paese = r.Item("Paese")
            End If
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub
    Public Function RestituisciDataSet() As DataSet
        ' Only rows not soft-deleted by EliminaLogico are returned.
        Dim query = "SELECT Centro.* FROM Centro WHERE DEL='False'"
        Dim selectCMD As New SqlServerCe.SqlCeCommand(query, Conn)
        Dim da As New SqlServerCe.SqlCeDataAdapter
        Dim ds As New DataSet
        Try
            Dim dbInit As New dbInterface.dbInterface
            ds = dbInit.ConvertSqlCeToInterfaceDataSet(selectCMD)
            Return ds
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        Finally
        End Try
        ' Reached only after an exception, so callers receive Nothing and must check for it.
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds "Indirizzo, Civico Città (X)", where X is Paese when LinguaSelezionata is true and
    ''' Provincia otherwise; for example Via Roma, 5, Milano with Provincia MI gives "Via Roma, 5
    ''' Milano (MI)".
    ''' </summary>
    Public Function ReturnStringaCentro() As String
        Dim output As String = ""
        ' Returns an empty string only when address, number and city are all blank after trimming;
        ' if only one is filled the others still appear as empty pieces, so Civico 5 alone with
        ' Provincia MI gives ", 5  (MI)".
        If Trim(Indirizzo) <> "" Or Trim(Civico) <> "" Or Trim(Città) <> "" Then
            If LinguaSelezionata Then
                output = Indirizzo + ", " + Civico + " " + Città + " (" + Paese + ")"
            Else
                output = Indirizzo + ", " + Civico + " " + Città + " (" + Provincia + ")"
            End If
        End If
        Return output
    End Function
End Class
