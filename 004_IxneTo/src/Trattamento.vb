' Keeps one treatment record of the Trattamento table in memory, checks its fields, and reads or
' writes it through SQL Server Compact commands. ControlloCampi and TrattamentoExist each show
' their own message box and return a Boolean, so the caller decides whether to go on and save.
' Insert, edit and delete build a command on the shared Conn, run it through dbInterface, and
' close Conn in Finally. The two CaricaDati overloads fill the properties from a DataRow, and the
' listing methods return DataTables in which priced rows ('A') and zero-priced rows ('B') come
' from separate halves of a UNION ALL. Option Compare Text makes the string comparisons in this
' file ignore case.
Option Compare Text

Imports System.Data.SqlServerCe
Imports IxneTo.dbInterface

Public Class Trattamento


    Public Property ID As Integer
    Public Property Nome As String
    Public Property Categoria As String
    Public Property Durata As Integer
    Public Property Prezzo As Decimal
    Public Property ItemPrenotabili As Integer
    ''' <summary>
    ''' Written to the AssMacc column on insert and edit, but read back only when that column is not
    ''' DBNull, so a null column leaves False.
    ''' </summary>
    Public Property AssMacc As Boolean = False
    Public Property ACR As String = ""
    Public Property idUt As String = ""
    Public Property Super As Boolean = False
    ''' <summary>
    ''' A String set from an Integer ARGB value, so it holds decimal text. Opaque DarkRed is
    ''' 0xFF8B0000, which as a signed Integer gives "-7667712".
    ''' </summary>
    Public Property Colore As String = Drawing.Color.DarkRed.ToArgb
    ''' <summary>
    ''' Kept apart from Macchinario.ID. Macchinario.ID goes to the Macc column and this value goes
    ''' to idMacc. VerificaCollegamentoAMacchinarioSpeciale and LiberaUtenteMacchinario work on
    ''' idMacc.
    ''' </summary>
    Public Property idMacc As Integer = 0
    Public Property Macchinario As Macchinario
    Public Property Centro As Centro
    Public Property cab As Integer = 0
    ''' <summary>
    ''' The value 100 means "use the category's limit": the listing query swaps in
    ''' CategoriaTrattamento.scontomax whenever this column is 100. Only UpdateScontoMax writes it;
    ''' insert and edit leave it out.
    ''' </summary>
    Public Property scontoMax As Integer = 100
    ''' <summary>
    ''' Defaults to the same destination value that the insert also stores in the Version column.
    ''' </summary>
    Public Property type As Software.DestinatarioSoftware = SW.Destination

    ''' <summary>
    ''' Gives Macchinario a placeholder with ID 0 and creates a Centro, so that AddNewTrattamento
    ''' can read Macchinario.ID and CaricaDati can assign Centro.ID on a fresh object.
    ''' </summary>
    Sub New()
        ID = 0
        Nome = ""
        Categoria = ""
        Durata = 0
        Prezzo = 0
        ItemPrenotabili = 1
        ACR = ""
        idUt = ""
        Macchinario = New Macchinario With {.ID = 0}
        Centro = New Centro
    End Sub

    ''' <summary>
    ''' Unlike the parameterless constructor, this one leaves Macchinario unset when _macc is
    ''' Nothing. Super, Colore, cab, scontoMax and type keep their declared defaults.
    ''' </summary>
    Sub New(nome As String, categoria As String, durata As Integer, prezzo As Decimal, itemprenotabili As Integer, centro As Centro, _assMacc As Boolean, Optional id As Integer = 0, Optional _macc As Macchinario = Nothing, Optional ACR As String = "", Optional _idut As String = "", Optional _idMacc As Integer = 0)
        Me.ID = id
        Me.Nome = nome
        Me.Categoria = categoria
        Me.Durata = durata
        Me.Prezzo = prezzo
        Me.ItemPrenotabili = itemprenotabili
        If Not IsNothing(_macc) Then Me.Macchinario = _macc
        Me.AssMacc = _assMacc
        Me.Centro = centro
        Me.ACR = ACR
        Me.idUt = _idut
        Me.idMacc = _idMacc
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, after showing its message.
    ''' For example, with Nome "Massaggio" and Categoria empty, the trattClass_02 message appears
    ''' and the result is False before the price is looked at.
    ''' </summary>
    Public Function ControlloCampi() As Boolean
        Dim msgtrattClass_01 As String = My.Resources.trattClass_01
        Dim msgtrattClass_02 As String = My.Resources.trattClass_02
        Dim msgtrattClass_03 As String = My.Resources.trattClass_03

        Dim ret As Boolean = True
        If Nome = "" Then
            MsgBox(msgtrattClass_01, MsgBoxStyle.Exclamation)
            Return False
        End If
        If Categoria = "" Then
            MsgBox(msgtrattClass_02, MsgBoxStyle.Exclamation)
            Return False
        End If

        If Not IsNumeric(Prezzo) Then
            MsgBox(msgtrattClass_03, MsgBoxStyle.Exclamation)
            Return False
        Else
            ' A zero price is allowed only after a Yes answer. Zero-priced rows are the ones the
            ' listing queries put in the 'B' half.
            If Prezzo = 0 Then
                Dim ans = MsgBox(My.Resources.trattClass_04, vbYesNo + vbQuestion)
                If ans <> MsgBoxResult.Yes Then
                    Return False
                End If
            End If
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Counts rows with the same Nome in the same Centro and the current language, leaving out rows
    ''' flagged DEL. A count above zero shows the trattClass_05 warning and returns True.
    ''' </summary>
    Public Function TrattamentoExist() As Boolean
        Dim msgtrattClass_05 As String = My.Resources.trattClass_05

        ' Stays Nothing if the query throws; Return then converts Nothing to Boolean False.
        Dim ris = Nothing
        Dim cmd As New SqlCeCommand("SELECT COUNT(*) AS Expr1 FROM Trattamento WHERE (Nome = @Param1) AND (Centro=@Centro) AND (DEL='False') AND (LANG=@LANG)", Conn)
        Try
            ' Opened here because this method calls ExecuteReader directly instead of going
            ' through dbInterface.
            Conn.Open()
            Dim param0 As New SqlCeParameter
            param0.ParameterName = "@Param1"
            param0.DbType = DbType.String
            param0.Direction = ParameterDirection.Input
            param0.Value = Nome
            cmd.Parameters.Add(param0)
            cmd.Parameters.AddWithValue("@Centro", Centro.ID)
            cmd.Parameters.AddWithValue("@LANG", LinguaSelezionata)
            Dim dbVerifyReader = cmd.ExecuteReader()
            ' COUNT(*) always yields exactly one row, so a single Read is enough before reading
            ' Expr1.
            dbVerifyReader.Read()
            If dbVerifyReader.Item("Expr1") = 0 Then
                ris = False
            Else
                ris = True
                MsgBox(msgtrattClass_05, MsgBoxStyle.Exclamation)
            End If
            dbVerifyReader.Close()
        Catch ex As Exception
            CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        Return ris
    End Function

    Public Sub AddNewTrattamento(Optional message As Boolean = True)
        Dim msgtrattClass_06 As String = My.Resources.trattClass_06


        ' DEL is written as the literal 'False'. Version takes the destination value while type
        ' takes the instance property. scontomax is not in the column list, so this insert does
        ' not set it.
        Dim dtSql = "INSERT INTO Trattamento (Nome, Categoria, Durata, Prezzo, ItemPrenotabili, Centro,DEL, Version, " &
                                                            "LANG, Macc, AssMacc, ACR, idUt, Super, Color, idMacc,cab, type) " &
                                                            "VALUES (@Param1,@Param2,@Param3,@Param4, @Param5,@Centro,'False',@Version,@LANG,@macc,@assmacc, @acr, @idUt, @S, @colore, @idMacc,@cab, @type)"
        Dim cmd As New SqlCeCommand(dtSql, Conn)

        Try

            Dim param1 As New SqlCeParameter
            param1.ParameterName = "@Param1"
            param1.DbType = DbType.String
            param1.Direction = ParameterDirection.Input
            param1.Value = Nome
            cmd.Parameters.Add(param1)

            Dim param2 As New SqlCeParameter
            param2.ParameterName = "@Param2"
            param2.DbType = DbType.String
            param2.Direction = ParameterDirection.Input
            param2.Value = Categoria
            cmd.Parameters.Add(param2)

            Dim param3 As New SqlCeParameter
            param3.ParameterName = "@Param3"
            ' Durata is sent as Int16 and Prezzo (below) as Double, even though the properties are
            ' Integer and Decimal.
            param3.DbType = DbType.Int16
            param3.Direction = ParameterDirection.Input
            param3.Value = Durata
            cmd.Parameters.Add(param3)

            Dim param4 As New SqlCeParameter
            param4.ParameterName = "@Param4"
            param4.DbType = DbType.Double
            param4.Direction = ParameterDirection.Input
            param4.Value = Prezzo
            cmd.Parameters.Add(param4)

            Dim param5 As New SqlCeParameter
            param5.ParameterName = "@Param5"
            param5.DbType = DbType.Int32
            param5.Direction = ParameterDirection.Input
            param5.Value = ItemPrenotabili
            cmd.Parameters.Add(param5)

            cmd.Parameters.AddWithValue("@Version", CInt(SW.Destination))


            cmd.Parameters.AddWithValue("@type", CInt(type))
            cmd.Parameters.AddWithValue("@Centro", Centro.ID)
            cmd.Parameters.AddWithValue("@LANG", LinguaSelezionata)

            cmd.Parameters.AddWithValue("@macc", Macchinario.ID)
            cmd.Parameters.AddWithValue("@assmacc", AssMacc)
            cmd.Parameters.AddWithValue("@acr", ACR)
            cmd.Parameters.AddWithValue("@idUt", idUt)
            cmd.Parameters.AddWithValue("@S", Super)
            cmd.Parameters.AddWithValue("@colore", Colore)
            cmd.Parameters.AddWithValue("@idMacc", idMacc)
            cmd.Parameters.AddWithValue("@cab", cab)

            ' dbInterface runs the command. If it throws, control goes to Catch and the
            ' confirmation message is skipped.
            Dim _dbInterface As New dbInterface.dbInterface
            _dbInterface.ConvertSqlCeToInterface(cmd)

            If message = True Then MsgBox(msgtrattClass_06, vbInformation)
        Catch ex As Exception
            CatchError(ex, cmd, "")
        Finally
            ' Closes the shared connection if it is still open on exit, whether the command
            ' succeeded or not.
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes the row for good. canDelete in this class reports whether any purchase or
    ''' appointment still refers to a treatment ID.
    ''' </summary>
    Public Sub DeleteTrattamento(id As Integer)
        Dim msgtrattClass_07 As String = My.Resources.trattClass_07

        Dim dtSql = "DELETE FROM Trattamento WHERE ID =@Param1"
        Dim cmd As New SqlCeCommand(dtSql, Conn)
        Try
            Dim param1 As New SqlCeParameter
            param1.ParameterName = "@Param1"
            param1.DbType = DbType.Int64
            param1.Direction = ParameterDirection.Input
            param1.Value = id
            cmd.Parameters.Add(param1)

            Dim _dbInterface As New dbInterface.dbInterface
            _dbInterface.ConvertSqlCeToInterface(cmd)

            MsgBox(msgtrattClass_07, vbInformation)
        Catch ex As Exception
            CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Logical delete. With DEL set to True, the row drops out of every query that filters on
    ''' DEL='False'. RestituisciDataTableTrattamentiAll and ReturnDTAll do not filter on DEL and
    ''' still return it. The linked idUt is cleared as well.
    ''' </summary>
    Public Sub DeleteLogicoTrattamento(id As Integer, Optional msg As Boolean = True)
        Dim msgtrattClass_07 As String = My.Resources.trattClass_07

        Dim dtSql = "UPDATE Trattamento SET DEL='True', idUt = '' WHERE ID =@Param1"
        Dim cmd As New SqlCeCommand(dtSql, Conn)
        Try
            Dim param1 As New SqlCeParameter
            param1.ParameterName = "@Param1"
            param1.DbType = DbType.Int64
            param1.Direction = ParameterDirection.Input
            param1.Value = id
            cmd.Parameters.Add(param1)

            Dim _dbInterface As New dbInterface.dbInterface
            _dbInterface.ConvertSqlCeToInterface(cmd)

            If msg = True Then MsgBox(msgtrattClass_07, vbInformation)
        Catch ex As Exception
            CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Uses a new connection built from Conn's connection string, so the shared Conn's state is
    ''' untouched. Each row found is passed to the DataRow overload, so no match leaves the object
    ''' unchanged, and with several matches the last row wins.
    ''' </summary>
    Public Sub CaricaDati(ID As Integer)

        Dim _dbInterface As New dbInterface.dbInterface
        Dim dtSql = "SELECT Trattamento.* FROM Trattamento WHERE ID = @Param1"
        Dim cmd As New SqlCeCommand(dtSql, New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@Param1", ID)
        Try
            For Each reader As DataRow In _dbInterface.ConvertSqlCeToInterfaceDataTable(cmd).Rows
                CaricaDati(reader)
            Next

        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub


    ''' <summary>
    ''' Required columns are assigned directly. Nullable columns are assigned only when not DBNull,
    ''' so they otherwise keep their current values. An exception part-way through leaves the fields
    ''' before it already loaded. Centro must already exist, because only its ID is set.
    ''' </summary>
    Public Sub CaricaDati(reader As DataRow, Optional DettagliMacchinario As Boolean = True)

        Try
            ID = reader("ID")
            Nome = reader("Nome")
            Categoria = reader("Categoria")
            Durata = reader("Durata")
            Prezzo = reader("Prezzo")
            ItemPrenotabili = reader("ItemPrenotabili")
            Centro.ID = reader("Centro")
            If Not IsDBNull(reader("ACR")) Then ACR = reader("ACR")
            If Not IsDBNull(reader("Macc")) Then
                ' Replaces Macchinario with one that carries only the ID. With DettagliMacchinario
                ' set to False, that ID is all it gets, and the table lookup below is skipped.
                Me.Macchinario = New Macchinario With {.ID = reader("Macc")}
                If DettagliMacchinario = True Then
                    ' The machinery table is loaded once into _dtMacchinariPublic and reused
                    ' afterwards. This code fills it only while it is Nothing.
                    If IsNothing(_dtMacchinariPublic) Then
                        _dtMacchinariPublic = New Macchinario().ReturnDT
                    End If

                    ' For example, Macc 7 gives the filter ID='7'. The first matching row fills
                    ' the Macchinario details; no match leaves just the ID.
                    Dim dtMacch = _dtMacchinariPublic.Select("ID='" & reader("Macc") & "'")
                    If dtMacch.Length > 0 Then
                        Me.Macchinario.CaricaDati(dtMacch(0))
                    End If

                End If
            Else
                ' A null Macc gives the same ID 0 placeholder as the parameterless constructor.
                Me.Macchinario = New Macchinario With {.ID = 0}
            End If

            If Not IsDBNull(reader("AssMacc")) Then AssMacc = reader("AssMacc")
            If Not IsDBNull(reader("idUt")) Then idUt = reader("idUt")
            If Not IsDBNull(reader("Super")) Then Super = reader("Super")
            If Not IsDBNull(reader("Color")) Then Colore = reader("Color")
            If Not IsDBNull(reader("idMacc")) Then idMacc = reader("idMacc")
            If Not IsDBNull(reader("cab")) Then cab = reader("cab")
            If Not IsDBNull(reader("scontomax")) Then scontoMax = reader("scontomax")
            If Not IsDBNull(reader("type")) Then type = reader("type")
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Loads only ID and Nome; every other property keeps its current value.
    ''' </summary>
    Public Sub CaricaDatiFast(reader As DataRow)
        Try
            ID = reader("ID")
            Nome = reader("Nome")
        Catch ex As Exception
            CatchError(ex, Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Active treatments of CentroUtente (not Me.Centro) for the current version and language. Rows
    ''' with Prezzo &gt; 0 are tagged 'A' and rows with Prezzo = 0 are tagged 'B'; a negative or
    ''' null price appears in neither half. Prezzo is shown with VAT: with Prezzo 50 and PercIVA 22,
    ''' "22.00" is inlined and 50 + 50*22.00/100 gives 61. Ordering is by name only, so 'A' and 'B'
    ''' rows interleave.
    ''' </summary>
    Public Function RestituisciDataTableTrattamenti()
        ' Durata is returned as text, for example 60 followed by a space and the trattClass_08
        ' resource text.
        Dim minutiTxt As String = " " & My.Resources.trattClass_08
        Dim dtSql As New SqlCeCommand("SELECT Trattamento.Nome, CategoriaTrattamento.Nome AS Categoria, " &
                                        "CONVERT(nvarchar, Trattamento.Durata) + '" & minutiTxt & "' AS Durata, " &
                                        "Trattamento.Prezzo + Trattamento.Prezzo * " & FormatNumber(PercIVA, 2).Replace(",", ".") & " / 100 AS Prezzo, Trattamento.ID, 'A' AS ORDINE, Trattamento.ItemPrenotabili, Trattamento.Centro, Trattamento.Super, Trattamento.Categoria AS CatID" &
                                        ", case Trattamento.scontomax" &
                                            " when 100 then" &
                                            " CategoriaTrattamento.scontomax" &
                                            " else" &
                                            " Trattamento.scontomax " &
                                            "END" & " " &
                                            "as scontomax " &
                                        "FROM Trattamento " &
                                        "INNER JOIN CategoriaTrattamento ON Trattamento.Categoria = CategoriaTrattamento.ID " &
                                        "WHERE Trattamento.DEL='False' AND (Trattamento.Centro=@Centro) AND (Trattamento.Prezzo > 0) AND (Trattamento.Version=@Version) AND (Trattamento.LANG=@LANG) " &
                                        "UNION ALL " &
                                        "SELECT Trattamento_1.Nome, CategoriaTrattamento_1.Nome AS Categoria, CONVERT(nvarchar, Trattamento_1.Durata) " &
                                        "+ '" & minutiTxt & "' AS Durata, Trattamento_1.Prezzo + Trattamento_1.Prezzo * " & FormatNumber(PercIVA, 2).Replace(",", ".") & " / 100 AS Prezzo, Trattamento_1.ID, 'B' AS ORDINE, Trattamento_1.ItemPrenotabili, Trattamento_1.Centro, Trattamento_1.Super, Trattamento_1.Categoria AS CatID" &
                                        ", case Trattamento_1.scontomax" &
                                            " when 100 then" &
                                            " CategoriaTrattamento_1.scontomax" &
                                            " else" &
                                            " Trattamento_1.scontomax " &
                                            "END" & " " &
                                            "as scontomax " &
                                        "FROM Trattamento AS Trattamento_1 " &
                                        " INNER JOIN " &
                                        " CategoriaTrattamento AS CategoriaTrattamento_1 ON Trattamento_1.Categoria = CategoriaTrattamento_1.ID " &
                                        "WHERE Trattamento_1.DEL='False' AND (Trattamento_1.Centro=@Centro) AND (Trattamento_1.Prezzo = 0) AND (Trattamento_1.Version=@Version) AND (Trattamento_1.LANG=@LANG) " &
                                        "ORDER BY Trattamento.Nome", Conn)
        ' PercIVA is formatted with two decimals and any comma becomes a dot, so SQL always
        ' receives a decimal point ("22,00" becomes "22.00").
        dtSql.Parameters.AddWithValue("@Version", CInt(SW.Destination))
        dtSql.Parameters.AddWithValue("@LANG", LinguaSelezionata)
        dtSql.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        Dim dt As New DataTable
        Try

            Dim _dbInterface As New dbInterface.dbInterface
            dt = _dbInterface.ConvertSqlCeToInterfaceDataTable(dtSql)
        Catch ex As Exception
            CatchError(ex, dtSql, "")

        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Same two-part shape as RestituisciDataTableTrattamenti, but with no DEL filter, and the VAT
    ''' rate is read from Impostazioni through a CROSS JOIN. Each treatment therefore appears once
    ''' per Impostazioni row, and none appear if that table is empty. Sorting by ORDINE first puts
    ''' all priced rows before the zero-priced ones. Color and idUt are included.
    ''' </summary>
    Public Function RestituisciDataTableTrattamentiAll()
        Dim minutiTxt As String = " " & My.Resources.trattClass_08
        Dim dtSql As New SqlCeCommand("SELECT Trattamento.Nome, CategoriaTrattamento.Nome AS Categoria, CONVERT(nvarchar, Trattamento.Durata) + '" & minutiTxt & "' AS Durata, Trattamento.Prezzo + Trattamento.Prezzo * Impostazioni.IVA / 100 AS Prezzo, Trattamento.ID, 'A' AS ORDINE, Trattamento.ItemPrenotabili, Trattamento.Centro, Trattamento.Super, Trattamento.Color, Trattamento.idUt " &
                                        "FROM Trattamento CROSS JOIN Impostazioni INNER JOIN CategoriaTrattamento ON Trattamento.Categoria = CategoriaTrattamento.ID " &
                                        "WHERE (Trattamento.Centro=@Centro) AND (Trattamento.Prezzo > 0) AND (Trattamento.Version=@Version) AND (Trattamento.LANG=@LANG) " &
                                        "UNION ALL " &
                                        "SELECT Trattamento_1.Nome, CategoriaTrattamento_1.Nome AS Categoria, CONVERT(nvarchar, Trattamento_1.Durata) + '" & minutiTxt & "' AS Durata, Trattamento_1.Prezzo + Trattamento_1.Prezzo * Impostazioni_1.IVA / 100 AS Prezzo, Trattamento_1.ID, 'B' AS ORDINE, Trattamento_1.ItemPrenotabili, Trattamento_1.Centro, Trattamento_1.Super, Trattamento_1.Color, Trattamento_1.idUt " &
                                        "FROM Trattamento AS Trattamento_1 CROSS JOIN Impostazioni AS Impostazioni_1 INNER JOIN  CategoriaTrattamento AS CategoriaTrattamento_1 ON Trattamento_1.Categoria = CategoriaTrattamento_1.ID " &
                                        "WHERE (Trattamento_1.Centro=@Centro) AND (Trattamento_1.Prezzo = 0) AND (Trattamento_1.Version=@Version) AND (Trattamento_1.LANG=@LANG) " &
                                        "ORDER BY ORDINE, Trattamento.Nome", Conn)
        dtSql.Parameters.AddWithValue("@Version", CInt(SW.Destination))
        dtSql.Parameters.AddWithValue("@LANG", LinguaSelezionata)
        dtSql.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        Dim dt As New DataTable
        Try

            Dim _dbInterface As New dbInterface.dbInterface
            dt = _dbInterface.ConvertSqlCeToInterfaceDataTable(dtSql)
        Catch ex As Exception
            CatchError(ex, dtSql, "")

        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Every row of CentroUtente, whatever its DEL, hide, version or language, returned as a
    ''' DataTable typed Object. It runs on its own connection, which Finally closes if it is still
    ''' open.
    ''' </summary>
    Function ReturnDTAll(Optional _origin As String = "main") As Object
        Dim cmd As New SqlCeCommand("Select Trattamento.* FROM Trattamento WHERE Centro=@Centro", New SqlCeConnection(Conn.ConnectionString))
        cmd.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        Dim dataAdapter As New SqlCeDataAdapter(cmd)
        Dim dt As New DataTable
        Try
            Dim _dbInterface As New dbInterface.dbInterface
            dt = _dbInterface.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            CatchError(ex, cmd, "")

        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        Return dt
    End Function


    ''' <summary>
    ''' Updates the row with the ID passed in, not Me.ID. Super, DEL, Version, LANG and scontomax
    ''' are not in the SET list and keep their stored values.
    ''' </summary>
    Public Sub EditTrattamento(ID As Integer)

        Dim msgtrattClass_09 As String = My.Resources.trattClass_09

        Dim dtSql = "UPDATE Trattamento SET " &
                    "Nome=@Param1, " &
                    "Categoria=@Param2, " &
                    "Durata=@Param3, " &
                    "Prezzo=@Param4, " &
                    "ItemPrenotabili=@Param5, " &
                    "Centro=@Centro, " &
                    "Macc=@macc, " &
                    "AssMacc=@assmacc, " &
                    "ACR=@acr, " &
                    "idUt=@idut, " &
                    "idMacc=@idMacc, " &
                    "Color=@colore, " &
                    "cab=@cab, " &
                    "type=@type " &
                    "WHERE ID=@ID"

        Dim cmd As New SqlCeCommand(dtSql, Conn)
        Try
            Dim param1 As New SqlCeParameter
            param1.ParameterName = "@Param1"
            param1.DbType = DbType.String
            param1.Direction = ParameterDirection.Input
            param1.Value = Nome
            cmd.Parameters.Add(param1)

            Dim param2 As New SqlCeParameter
            param2.ParameterName = "@Param2"
            param2.DbType = DbType.String
            param2.Direction = ParameterDirection.Input
            param2.Value = Categoria
            cmd.Parameters.Add(param2)

            Dim param3 As New SqlCeParameter
            param3.ParameterName = "@Param3"
            param3.DbType = DbType.Int16
            param3.Direction = ParameterDirection.Input
            param3.Value = Durata
            cmd.Parameters.Add(param3)

            Dim param4 As New SqlCeParameter
            param4.ParameterName = "@Param4"
            param4.DbType = DbType.Double
            param4.Direction = ParameterDirection.Input
            param4.Value = Prezzo
            cmd.Parameters.Add(param4)

            Dim param5 As New SqlCeParameter
            param5.ParameterName = "@Param5"
            param5.DbType = DbType.Int32
            param5.Direction = ParameterDirection.Input
            param5.Value = ItemPrenotabili
            cmd.Parameters.Add(param5)
            cmd.Parameters.AddWithValue("@Centro", Centro.ID)
            cmd.Parameters.AddWithValue("@ID", ID)
            cmd.Parameters.AddWithValue("@macc", Macchinario.ID)
            cmd.Parameters.AddWithValue("@assmacc", AssMacc)
            cmd.Parameters.AddWithValue("@acr", ACR)
            cmd.Parameters.AddWithValue("@idut", idUt)
            cmd.Parameters.AddWithValue("@colore", Colore)
            cmd.Parameters.AddWithValue("@idMacc", idMacc)
            cmd.Parameters.AddWithValue("@cab", cab)
            cmd.Parameters.AddWithValue("@type", CInt(type))

            Dim _dbInterface As New dbInterface.dbInterface
            _dbInterface.ConvertSqlCeToInterface(cmd)

            MsgBox(msgtrattClass_09, vbInformation)
        Catch ex As Exception
            CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Management listing over all versions and languages; LANG and Version are returned as columns
    ''' instead of being filtered. Prezzo is computed as Prezzo*(1+PercIVA/100): with 50 and 22.00
    ''' this is 50*1.22 = 61. _minuti is appended to Durata as given, with no space added, so the
    ''' default gives "60minuti". Rows are sorted by category name, then treatment name.
    ''' </summary>
    Public Function RestituisciDataTableGestione(Optional _minuti As String = "minuti") As DataTable
        Dim dtSql As New SqlCeCommand("SELECT Trattamento.Nome, CategoriaTrattamento.ID as id_cat, CategoriaTrattamento.Nome AS Categoria, " &
                                        "CONVERT(nvarchar, Trattamento.Durata) + '" & _minuti & "' AS Durata, " &
                                        "Trattamento.Prezzo " &
                                        "* " &
                                        "(1  + " &
                                        "(" & FormatNumber(PercIVA, 2).Replace(",", ".") & " " & "/ 100))" & " AS Prezzo" & ", " &
                                        "Trattamento.ID, " &
                                        "'A' AS ORDINE" &
                                        ", Trattamento.Super" & ", " &
                                        "Trattamento.idUt, Trattamento.LANG, Trattamento.Version, Trattamento.idMacc " &
                                        "FROM Trattamento " &
                                        "INNER JOIN CategoriaTrattamento ON Trattamento.Categoria = CategoriaTrattamento.ID " &
                                        "WHERE Trattamento.DEL='False' AND (Trattamento.Centro=@Centro) AND (Trattamento.Prezzo > 0) " &
                                        "UNION ALL " &
                                        "SELECT Trattamento_1.Nome, CategoriaTrattamento_1.ID as id_cat, CategoriaTrattamento_1.Nome AS Categoria, " &
                                        "CONVERT(nvarchar, Trattamento_1.Durata) " &
                                        "+ '" & _minuti & "' AS Durata, " &
                                        "Trattamento_1.Prezzo" & " " &
                                        "* (1 + " &
                                        "(" & FormatNumber(PercIVA, 2).Replace(",", ".") & " " & "/ 100))" & " AS Prezzo" & ", " &
                                        "Trattamento_1.ID, " &
                                        "'B' AS ORDINE" &
                                        ", Trattamento_1.Super" & ", " &
                                        "Trattamento_1.idUt, Trattamento_1.LANG, Trattamento_1.Version, Trattamento_1.idMacc  " &
                                        "FROM Trattamento AS Trattamento_1 " &
                                        "INNER JOIN " &
                                        " CategoriaTrattamento AS CategoriaTrattamento_1 ON Trattamento_1.Categoria = CategoriaTrattamento_1.ID " &
                                        "WHERE Trattamento_1.DEL='False' AND (Trattamento_1.Centro=@Centro) AND (Trattamento_1.Prezzo = 0) " &
                                        "ORDER BY CategoriaTrattamento.Nome, Trattamento.Nome", New SqlCeConnection(Conn.ConnectionString))
        dtSql.Parameters.AddWithValue("@Centro", CentroUtente.ID)
        Dim dataAdapter As New SqlCeDataAdapter(dtSql)
        Dim dt As New Data.DataTable
        Try

            Dim _dbInterface As New dbInterface.dbInterface
            dt = _dbInterface.ConvertSqlCeToInterfaceDataTable(dtSql)

        Catch ex As Exception
            CatchError(ex, dtSql, "")

        Finally
            If dtSql.Connection.State = ConnectionState.Open Then dtSql.Connection.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' With senzaOp True, idUt is cleared on the rows whose idUt matches the argument. With senzaOp
    ''' False, idMacc is cleared on the rows whose idMacc matches that same argument. Both forms
    ''' touch only rows with hide='False'.
    ''' </summary>
    Public Sub LiberaUtenteMacchinario(idUt As Integer, senzaOp As Boolean, Optional msg As Boolean = False)
        Dim dtSql = "UPDATE Trattamento SET idUt='' WHERE idUt =@Param1 AND hide='False'"
        If senzaOp = False Then
            dtSql = "UPDATE Trattamento SET idMacc='' WHERE idMacc =@Param1 AND hide='False'"
        End If
        ' Conn is opened before the Try block, and Finally closes it if it is still open.
        Conn.Open()
        Dim cmd As New SqlCeCommand(dtSql, Conn)
        Try
            Dim param1 As New SqlCeParameter
            param1.ParameterName = "@Param1"
            param1.DbType = DbType.Int64
            param1.Direction = ParameterDirection.Input
            param1.Value = idUt
            cmd.Parameters.Add(param1)

            Dim _dbInterface As New dbInterface.dbInterface
            _dbInterface.ConvertSqlCeToInterface(cmd)

        Catch ex As Exception
            CatchError(ex, cmd, "")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only the hidden rows that addTrHide creates, across all centres.
    ''' </summary>
    Function ReturnDTTrHide() As Object
        Dim cmd As New SqlCeCommand("Select Trattamento.* FROM Trattamento WHERE hide='True'", New SqlCeConnection(Conn.ConnectionString))
        Dim dataAdapter As New SqlCeDataAdapter(cmd)
        Dim dt As New DataTable
        Try
            Dim _dbInterface As New dbInterface.dbInterface
            dt = _dbInterface.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            CatchError(ex, cmd, "")

        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Inserts a hidden placeholder row named 'tHide', with zero price and duration, Centro 0 and
    ''' the given idUt. ReturnDTTrHide returns these rows, and the hide='False' filter in
    ''' LiberaUtenteMacchinario skips them.
    ''' </summary>
    Sub addTrHide(idUt As Integer)

        Dim dtSql = "INSERT INTO Trattamento (Nome, Categoria, Durata, Prezzo, ItemPrenotabili, Centro,DEL, Version, LANG, Macc, AssMacc, ACR, idUt, Super, Color, hide) VALUES ('tHide','',0,0,1,0,'False',0,0,0,'False', 0, @idUt,'False', 0,'True')"
        Dim cmd As New SqlCeCommand(dtSql, Conn)
        cmd.Parameters.AddWithValue("@idUt", idUt)

        Try
            Dim _dbInterface As New dbInterface.dbInterface
            _dbInterface.ConvertSqlCeToInterface(cmd)
        Catch ex As Exception
            CatchError(ex, cmd, "")
        Finally
            ' Conn is also cmd.Connection here, so the check and the close apply to the same
            ' connection.
            If Conn.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Every row of the table, with no filter on centre, DEL, hide, version or language.
    ''' </summary>
    Function ReturnDTwithHide() As Object
        Dim cmd As New SqlCeCommand("Select Trattamento.* FROM Trattamento", New SqlCeConnection(Conn.ConnectionString))
        Dim dataAdapter As New SqlCeDataAdapter(cmd)
        Dim dt As New DataTable
        Try
            Dim _dbInterface As New dbInterface.dbInterface
            dt = _dbInterface.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            CatchError(ex, cmd, "")

        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Checks the Trattamento passed in, not Me. A Nothing argument or an idMacc of 0 gives False
    ''' at once. For idMacc 3, the row with ID='3' is looked up; the result is True only if its
    ''' tipoUt equals MacchinarioCustom, and False if no row matches, since ris keeps its default.
    ''' </summary>
    Function VerificaCollegamentoAMacchinarioSpeciale(_t As Trattamento, dtMacchinari As DataTable) As Boolean
        If IsNothing(_t) Then
            Return False
        ElseIf IsNothing(dtMacchinari) Then
            Return False
        ElseIf _t.idMacc = 0 Then
            Return False
        End If

        Dim ris As Boolean

        Dim _mdr = dtMacchinari.Select("ID='" & _t.idMacc & "'")
        If _mdr.Length > 0 Then
            If _mdr(0)("tipoUt") = TipoUtenzaMacchinario.MacchinarioCustom Then
                ris = True
            Else
                ris = False
            End If
        End If

        Return ris
    End Function
    ''' <summary>
    ''' Writes only the scontomax column of row idTr, through SQLQuery on a new connection. Setting
    ''' 100 makes RestituisciDataTableTrattamenti fall back to the category's limit.
    ''' </summary>
    Sub UpdateScontoMax(scontomax As Integer, idTr As Integer)
        Dim cmd As New SqlCeCommand("update Trattamento set scontomax = '" & scontomax & "'  where ID='" & idTr & "'", New SqlCeConnection(Conn.ConnectionString))
        Dim sql As New SQLQuery
        sql.EseguiNonQuery(cmd)
    End Sub

    ''' <summary>
    ''' Uses Me.ID, so the object must already be loaded. Purchases count only when their Acq row is
    ''' not flagged DEL; appointments count whatever their state. The first link found shows its
    ''' warning and returns False, and any exception also returns False.
    ''' </summary>
    Function canDelete() As Boolean
        Try
            Dim _dt = New SQLQuery().RestituisciDataTable("select count(*) 
from AcqTr 
inner join Acquisti ON AcqTr.idAcquisto=Acquisti.ID 
inner join Acq ON Acquisti.ID_Acq=Acq.ID 
where Acq.DEL='False' AND AcqTr.idTr='" & ID & "'")

            ' COUNT returns one row, and its first cell holds the number of linked purchases.
            If _dt.Rows.Count > 0 Then
                If _dt.Rows(0)(0) > 0 Then
                    Interaction.MsgBox("Attenzione: il trattamento risulta collegato ad almeno un acquisto, impossibile eliminare.", vbExclamation)
                    Return False
                End If
            End If

            ' A second, separate count over Appuntamento is run only if no purchase link was
            ' found.
            Dim _dtA = New SQLQuery().RestituisciDataTable("select count(*) from Appuntamento where Trattamento='" & ID & "'")

            If _dtA.Rows.Count > 0 Then
                If _dtA.Rows(0)(0) > 0 Then
                    Interaction.MsgBox("Attenzione: il trattamento risulta collegato ad almeno un appuntamento, impossibile eliminare.", vbExclamation)
                    Return False
                End If
            End If

        Catch ex As Exception
            CatchError(ex, Nothing, "")
            Return False
        End Try
        Return True
    End Function

End Class
