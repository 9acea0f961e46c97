' Models a warehouse stock movement and stores it in the MovMag table, where Prodotto holds the
' product ID and InOut tells a load (True) from an unload (False). AddToDB and Delete build
' parameterised commands for dbInterface.ConvertSqlCeToInterface and route errors to
' Stack.CatchError. The two returnDt overloads read through the class's SQLQuery instance and join
' Prodotto for the description and barcode.
Imports System.Data.SqlServerCe
Public Class MovimentoMagazzino

    Public Property ID As Integer

    Public Property Data As Date
    Public Property InOut As Boolean
    Public Property Causale As String
    Public Property Quantità As Integer
    Public Property Prodotto As Prodotto

    ''' <summary>
    ''' Starts at 0 and is not set by either constructor, so AddToDB writes 0 unless prezzo is
    ''' assigned first.
    ''' </summary>
    Public Property prezzo As New Decimal

    Dim sqlengine As New SQLQuery

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Q sets Quantità, which AddToDB writes to column Q. prezzo is left at 0.
    ''' </summary>
    Public Sub New(Data As Date, inOut As Boolean, causale As String, Q As Integer, prodotto As Prodotto, Optional ID As Integer = 0)
        Me.ID = ID
        Me.Data = Data
        Me.InOut = inOut
        Me.Causale = causale
        Me.Quantità = Q
        Me.Prodotto = prodotto
    End Sub

    Public Sub AddToDB()
        Dim dbsqlce As New SqlCeConnection(Conn.ConnectionString)
        Dim sqlins As String = "INSERT INTO MovMag (Data, InOut, Causale, Q, Prodotto, prezzo) VALUES (@Data,@InOut,@Causale,@Q,@Prodotto,@prezzo)"
        Dim tmpcomm As New SqlCeCommand(sqlins, dbsqlce)
        With tmpcomm
            Try
                .Parameters.AddWithValue("@Data", Me.Data)
                .Parameters.AddWithValue("@InOut", Me.InOut)
                .Parameters.AddWithValue("@Causale", Me.Causale)
                .Parameters.AddWithValue("@Q", Me.Quantità)
                ' Only the product's ID is stored. If Prodotto is Nothing this line throws inside
                ' the Try, the error goes to Stack.CatchError and nothing is inserted.
                .Parameters.AddWithValue("@Prodotto", Me.Prodotto.ID)
                .Parameters.AddWithValue("@prezzo", prezzo)

                Dim dbInt As New dbInterface.dbInterface
                dbInt.ConvertSqlCeToInterface(tmpcomm)

            Catch ex As Exception
                Stack.CatchError(ex, tmpcomm, "")
            End Try
        End With
    End Sub

    Public Sub Delete(id As Integer)
        Dim dbsqlce As New SqlCeConnection(Conn.ConnectionString)
        Dim sqlins As String = "DELETE FROM MovMag WHERE ID=@ID"
        Dim tmpcomm As New SqlCeCommand(sqlins, dbsqlce)
        With tmpcomm
            Try
                .Parameters.AddWithValue("@ID", id)
                Dim dbInt As New dbInterface.dbInterface

                dbInt.ConvertSqlCeToInterface(tmpcomm)

            Catch ex As Exception
                Stack.CatchError(ex, tmpcomm, "")
            End Try
        End With
    End Sub

    ''' <summary>
    ''' The inner join drops movements whose product row is missing. Causale is split by direction:
    ''' for a load it appears under DDT and the Causale column is empty, and for an unload it is the
    ''' reverse. For example, an unload with causale X shows Operazione Scarico, Causale X and DDT
    ''' ''.
    ''' </summary>
    Public Function returnDt() As DataTable
        Dim dtsalvati As DataTable
        Dim tmpcomm As New SqlCeCommand("select MovMag.ID, MovMag.Data, CASE MovMag.InOut WHEN 'True' THEN 'Carico' ELSE 'Scarico' END AS Operazione, Case MovMag.InOut when 'False' THEN MovMag.Causale ELSE '' END AS Causale, Case MovMag.InOut when 'True' THEN MovMag.Causale ELSE '' END AS DDT,  MovMag.Q, Prodotto.Descrizione As Prodotto, MovMag.prezzo, Prodotto.codbarre from MovMag inner join Prodotto ON Prodotto.ID = MovMag.Prodotto ", New SqlCeConnection(Conn.ConnectionString))
        dtsalvati = sqlengine.RestituisciDataTable(tmpcomm)
        Return dtsalvati
    End Function
    ''' <summary>
    ''' Returns the same columns for one movement, plus prodID. Neither overload has a Try, so query
    ''' errors reach the caller.
    ''' </summary>
    Public Function returnDt(_id As Integer) As DataTable
        Dim dtsalvati As DataTable
        Dim tmpcomm As New SqlCeCommand("select MovMag.ID, MovMag.Data, CASE MovMag.InOut WHEN 'True' THEN 'Carico' ELSE 'Scarico' END AS Operazione, Case MovMag.InOut when 'False' THEN MovMag.Causale ELSE '' END AS Causale, Case MovMag.InOut when 'True' THEN MovMag.Causale ELSE '' END AS DDT, MovMag.Q, Prodotto.Descrizione As Prodotto, Prodotto.ID as prodID, MovMag.prezzo, Prodotto.codbarre from MovMag inner join Prodotto ON Prodotto.ID = MovMag.Prodotto where MovMag.ID='" & _id & "'", New SqlCeConnection(Conn.ConnectionString))
        dtsalvati = sqlengine.RestituisciDataTable(tmpcomm)
        Return dtsalvati
    End Function

End Class
