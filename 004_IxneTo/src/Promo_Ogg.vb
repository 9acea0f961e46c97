' Manages the Promo_Ogg rows that link a promotion to an object, with a flag telling whether the
' object is a product and a quantity. Each method builds a parameterized SQL CE command and passes
' it to dbInterface to run, or to fetch a DataTable. Exceptions are sent to Stack.CatchError and
' not rethrown, so callers get defaults on failure: an empty table, False or 0. Inserts, deletes,
' the per-promotion read and the update use the shared Conn. The existence check, the quantity
' lookup and the full-table read each build a new connection from Conn's connection string. A link
' is addressed either by its own ID or by the promo, object and product-flag triple.
Option Compare Text

Module Promo_Ogg
	''' <summary>
	''' Writes one link row. Nothing here checks for an existing triple, so callers can use
	''' VerificaOggInPromo first to see whether one is already present.
	''' </summary>
	Public Sub CreaLegamePromo(ByVal Promo As Integer, ByVal Oggetto As Integer, ByVal Prodotto As Boolean, ByVal qta As Integer)
		Dim NewComm As New SqlServerCe.SqlCeCommand("INSERT INTO Promo_Ogg (ID_Promo,ID_Oggetto,Prodotto,Qta) VALUES (@Promo,@Oggetto,@Prodotto,@Qta)", Conn)

		With NewComm.Parameters
			.AddWithValue("@Promo", Promo)
			.AddWithValue("@Oggetto", Oggetto)
			.AddWithValue("@Prodotto", Prodotto)
			.AddWithValue("@Qta", qta)
		End With
		Try
		Dim dbI As New dbInterface.dbInterface()
			dbI.ConvertSqlCeToInterface(NewComm)
		Catch ex As Exception
			Stack.CatchError(ex, NewComm, "")
		End Try
	End Sub
	''' <summary>
	''' Removes exactly one link by its row ID. The overload below matches on the triple instead, so
	''' it removes every row carrying that triple.
	''' </summary>
	Public Sub EliminaLegamePromo(ByVal ID As Integer)
		Dim NewComm As New SqlServerCe.SqlCeCommand("DELETE FROM Promo_Ogg WHERE ID=@ID", Conn)

		With NewComm.Parameters
			.AddWithValue("@ID", ID)
		End With
		Try
		Dim dbI As New dbInterface.dbInterface()
			dbI.ConvertSqlCeToInterface(NewComm)
		Catch ex As Exception
			Stack.CatchError(ex, NewComm, "")
		End Try
	End Sub
	Public Sub EliminaLegamePromo(ByVal IDPromo As Integer, ByVal IDOgg As Integer, ByVal Prodotto As Boolean)
		Dim NewComm As New SqlServerCe.SqlCeCommand("DELETE FROM Promo_Ogg WHERE ID_Promo=@ID AND ID_Oggetto =@Ogg AND Prodotto = @Prodotto", Conn)

		With NewComm.Parameters
			.AddWithValue("@ID", IDPromo)
			.AddWithValue("@Ogg", IDOgg)
			.AddWithValue("@Prodotto", Prodotto)
		End With
		Try
		Dim dbI As New dbInterface.dbInterface()
			dbI.ConvertSqlCeToInterface(NewComm)
		Catch ex As Exception
			Stack.CatchError(ex, NewComm, "")
		End Try
	End Sub
	''' <summary>
	''' Returns every link row of one promotion. If the query throws, the empty table created above
	''' is what comes back.
	''' </summary>
	Public Function RecuperaOggettiPromo(ByVal IDPromo As Integer) As DataTable
		Dim dt As New DataTable()
		Dim sSQL As String = "SELECT Promo_Ogg.* FROM Promo_Ogg WHERE ID_Promo = @ID"
		Dim NewComm As New SqlServerCe.SqlCeCommand(sSQL, Conn)
		Dim NewSDA As New SqlServerCe.SqlCeDataAdapter(NewComm)

		NewComm.Parameters.AddWithValue("@ID", IDPromo)
		Try
		Dim dbI As New dbInterface.dbInterface()
		dt = dbI.ConvertSqlCeToInterfaceDataTable(NewComm)
		Catch ex As Exception
			Stack.CatchError(ex, NewComm, "")
		End Try
		Return dt
	End Function
	''' <summary>
	''' Returns True only when the count of matching rows is above zero. COUNT yields a single row,
	''' so the loop body runs once. A failed query leaves the result False.
	''' </summary>
	Public Function VerificaOggInPromo(ByVal IDPromo As Integer, ByVal IDOgg As Integer, ByVal Prodotto As Boolean) As Boolean
		Dim DaRestituire As Boolean = False
		Dim dbI As New dbInterface.dbInterface()
		Dim sSQL As String = "SELECT COUNT(*) AS EXPR FROM Promo_Ogg WHERE ID_Promo = @IDPromo AND ID_Oggetto =@IDOgg AND Prodotto =@Prod"
		Dim NewComm As New SqlServerCe.SqlCeCommand(sSQL, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
		NewComm.Parameters.AddWithValue("@IDPromo", IDPromo)
		NewComm.Parameters.AddWithValue("@IDOgg", IDOgg)
		NewComm.Parameters.AddWithValue("@Prod", Prodotto)
		Try
		Dim dt As DataTable = dbI.ConvertSqlCeToInterfaceDataTable(NewComm)
			For Each DR As DataRow In dt.Rows

				' DR(0) is an Object, so this comparison with 0 is resolved at run time.
				If DR(0) > 0 Then
					DaRestituire = True
				Else
					DaRestituire = False
				End If
			Next
		Catch ex As Exception
			Stack.CatchError(ex, Nothing, "")
		End Try
		Return DaRestituire
	End Function
	''' <summary>
	''' Returns the Qta of the matching row. If several rows match, the last one read wins. No
	''' matching row, a NULL Qta or an error all give 0, so 0 cannot tell "absent" from "zero
	''' quantity".
	''' </summary>
	Public Function ReturnQuantità(ByVal IDPromo As Integer, ByVal IDOgg As Integer, ByVal prodotto As Boolean) As Integer
		Dim DaRestituire As Integer = 0
		Dim dbI As New dbInterface.dbInterface()
		Dim sSQL As String = "SELECT Qta AS EXPR FROM Promo_Ogg WHERE ID_Promo = @IDPromo AND ID_Oggetto =@IDOgg AND Prodotto =@Prodotto"
		Dim NewComm As New SqlServerCe.SqlCeCommand(sSQL, New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
		NewComm.Parameters.AddWithValue("@IDPromo", IDPromo)
		NewComm.Parameters.AddWithValue("@IDOgg", IDOgg)
		NewComm.Parameters.AddWithValue("@Prodotto", prodotto)
		Try
		Dim dt As DataTable = dbI.ConvertSqlCeToInterfaceDataTable(NewComm)
			For Each DR As DataRow In dt.Rows
				If Not IsDBNull(DR(0)) Then
					DaRestituire = CInt(DR(0))
				End If
			Next
		Catch ex As Exception
			Stack.CatchError(ex, Nothing, "")
		End Try
		Return DaRestituire
	End Function
	''' <summary>
	''' Reads the whole Promo_Ogg table with no filter.
	''' </summary>
	Public Function dtQuantità() As DataTable
		Dim dt As New DataTable
		Dim comm As New SqlServerCe.SqlCeCommand("SELECT Promo_Ogg.* FROM Promo_Ogg", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
		Try
		Dim dbI As New dbInterface.dbInterface()
			dt = dbI.ConvertSqlCeToInterfaceDataTable(comm)
		Catch ex As Exception
			Stack.CatchError(ex, comm, "")
		End Try
		Return dt
	End Function
	''' <summary>
	''' Overwrites Qta on every row matching the triple. If no row matches, nothing is changed and
	''' no row is created, so CreaLegamePromo is needed for new links.
	''' </summary>
	Public Sub UpdateQuantità(ByVal IDPromo As Integer, ByVal IDOgg As Integer, ByVal prodotto As Boolean, ByVal qta As Integer)
		Dim NewComm As New SqlServerCe.SqlCeCommand("UPDATE Promo_Ogg SET Qta=@Qta WHERE ID_Promo = @IDPromo AND ID_Oggetto =@IDOgg AND Prodotto =@Prodotto", Conn)
		Dim NewSDA As New SqlServerCe.SqlCeDataAdapter(NewComm)
		NewComm.Parameters.AddWithValue("@IDPromo", IDPromo)
		NewComm.Parameters.AddWithValue("@IDOgg", IDOgg)
		NewComm.Parameters.AddWithValue("@Prodotto", prodotto)
		NewComm.Parameters.AddWithValue("@Qta", qta)
		Try
		Dim dbI As New dbInterface.dbInterface()
			dbI.ConvertSqlCeToInterface(NewComm)
		Catch ex As Exception
			Stack.CatchError(ex, NewComm, "")
		End Try

	End Sub
End Module
