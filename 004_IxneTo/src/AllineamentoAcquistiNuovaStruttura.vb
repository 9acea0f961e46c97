' Realigns appointment and purchase records in the local SQL Server Compact database; with Option
' Compare Text, string comparisons in this module ignore case. FixBugInDatabase finds visible
' appointments still marked provisional whose purchase is no longer provisional, and sets
' Provvisorio to False on an Appuntamento for each. CheckAllineamentoIncassi returns True only
' when AcqTr is empty while confirmed non-product purchase lines exist. AlignIncassi fills AcqTr
' from each confirmed purchase's treatments and package contents. It then links each unlinked
' AcqTr row to a matching appointment of the same purchase.
Option Compare Text
Module AllineamentoAcquistiNuovaStruttura

    Friend Sub FixBugInDatabase()
        ' The join keeps only appointments whose Acq row is confirmed; DISTINCT stops duplicate
        ' result rows, and the flags are compared as the strings 'True' and 'False'.
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("SELECT DISTINCT  Appuntamento.ID, Appuntamento.DataPrenotazione, Appuntamento.Cliente, Appuntamento.Trattamento, Appuntamento.Ora, Appuntamento.Quarto1, Appuntamento.Quarto2, Appuntamento.Quarto3, Appuntamento.Quarto4, Appuntamento.Data, Appuntamento.CampoWeb, Appuntamento.Centro, Appuntamento.Colore, Appuntamento.Operatrice, Appuntamento.Annullato, Appuntamento.PresoDa, Appuntamento.Provvisorio, Appuntamento.ID_Acq, Appuntamento.Cabina, Appuntamento.Hide, Appuntamento.idApp, Appuntamento.m1, Appuntamento.m2, Appuntamento.m3, Appuntamento.m4, Appuntamento.mInizio, Appuntamento.mFine, Appuntamento.min1, Appuntamento.min2, Appuntamento.min3, Appuntamento.min4, Appuntamento.min5, Appuntamento.min6, Appuntamento.min7, Appuntamento.min8, Appuntamento.min9, Appuntamento.min10, Appuntamento.min11, Appuntamento.min12 FROM Appuntamento INNER JOIN Acq ON Appuntamento.ID_Acq=Acq.ID WHERE Appuntamento.Provvisorio='True' AND Acq.Provvisorio='False' AND Appuntamento.Hide IS NULL", New System.Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        Dim TmpDt As New DataTable
        Try
            Dim dbx As New dbInterface.dbInterface
            ' If the query throws, the error goes to Stack.CatchError and TmpDt stays an empty
            ' table, so the loop below does nothing.
            TmpDt = dbx.ConvertSqlCeToInterfaceDataTable(cmd)
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            If cmd.Connection.State = ConnectionState.Open Then cmd.Connection.Close()
        End Try
        For Each dr As DataRow In TmpDt.Rows
            Dim ap As New Appuntamento
            With ap
                ' Only the ID column of each result row is used; each row gets its own
                ' Appuntamento instance.
                .CaricaDati(dr("ID"))
                .Provvisorio = False
            End With
        Next
    End Sub
    ''' <summary>
    ''' Controlla sia in remoto sia in locale se ci sono delle prenotazioni con il segno di spunta 
    '''  sull'acquistato da incassare e sia la tabella AcqTr è priva di transazioni. Se entrambe le condizioni 
    ''' sono vere allora restituisce TRUE, altrimenti restituisce false
    ''' </summary>
    ''' <returns></returns>
    Friend Function CheckAllineamentoIncassi() As Boolean
        CheckAllineamentoIncassi = False
        Dim AcqTrConta As Integer = 0
        Dim AppContaC As Integer = 0
        Dim dbx As New dbInterface.dbInterface
        Dim cmdAcq As String = "SELECT COUNT(*) AS A FROM AcqTr"
        Dim cmdAcqCom As New System.Data.SqlServerCe.SqlCeCommand(cmdAcq, New System.Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        Try
            Dim dtAcq As DataTable = dbx.ConvertSqlCeToInterfaceDataTable(cmdAcqCom)
            For Each dr As DataRow In dtAcq.Rows
                ' COUNT(*) yields a single row, so this loop reads one value; if the query fails
                ' the count stays 0.
                AcqTrConta = dr(0)
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' Counts purchase lines that are not products and belong to purchases that are confirmed,
        ' not deleted and not SoloPN.
        Dim cmdApp As String = "SELECT COUNT(*) AS A FROM Acquisti INNER JOIN Acq ON Acq.ID = Acquisti.ID_Acq WHERE Prodotto='False' AND Acq.Provvisorio='False' AND Acq.DEL='False' AND Acq.SoloPN ='False'"
        Dim cmdAppCom As New System.Data.SqlServerCe.SqlCeCommand(cmdApp, New System.Data.SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
        Try
            Dim dtApp As DataTable = dbx.ConvertSqlCeToInterfaceDataTable(cmdAppCom)
            For Each dr As DataRow In dtApp.Rows
                AppContaC = dr(0)
            Next
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
        ' Example: AcqTr has 0 rows and 3 lines match, so the result is True; with 5 AcqTr rows it
        ' is False whatever the other count.
        If AcqTrConta = 0 And AppContaC > 0 Then CheckAllineamentoIncassi = True
        Return CheckAllineamentoIncassi
    End Function

    Friend Sub AlignIncassi()
        Dim ap As New Appuntamento
        Dim dtAppA As DataTable = ap.AppuntamentiDT2(" AND Appuntamento.Hide IS NULL AND Acq.Provvisorio = 'False' AND Appuntamento.ID_Acq <> 0 AND Acq.idAcq = ''")
        Dim dtA As DataTable = New Acq().ReturnEntireDT
        For Each dr As DataRow In dtA.Rows
            ' Every Acq row is read, but only non-provisional ones are processed.
            If dr("Provvisorio") = False Then
                'Procediamo con l'inserimento di tutti i prodotti acquistati in AcqTr
                Dim acquistoTmp As New Acquisto
                Dim Dt As DataTable = acquistoTmp.ReturnDTAcquistiDatoAcq(CInt(dr("ID")))
                For Each drd As DataRow In Dt.Rows
                    'Importiamo solo i trattamenti o i pacchetti
                    If drd("ID_Promo") = 0 And drd("Prodotto") = False Then
                        Dim NewAcqtr As New AcqTr(New Trattamento With {.ID = drd("BLOG")}, New Promo, New Appuntamento, New Acquisto With {.ID = drd("ID")}, 0)
                        NewAcqtr.AddToDB()
                    ElseIf drd("ID_Promo") > 0 And drd("Prodotto") = False Then
                        Dim PromoDetailsDT As DataTable = New Promo().ProdottiCollegati(drd("ID_Promo"))
                        Dim dtPromo As DataTable = NuovaFattura.ConvertiPromoInSingoliElementi(PromoDetailsDT)
                        For Each drPromo As DataRow In dtPromo.Rows
                            Dim AddPromoa As New AcqTr(New Trattamento With {.ID = CInt(drPromo("ID_Oggetto"))}, New Promo With {.ID = drPromo("ID_Promo")}, New Appuntamento, New Acquisto With {.ID = drd("ID")}, 0)
                            AddPromoa.AddToDB()
                        Next
                    End If
                Next
                ' Picks this purchase's appointments out of the preloaded table.
                Dim a1() As DataRow = dtAppA.Select("ID_Acq=" & dr("ID"))
                If a1.Length > 0 Then
                    Dim atmp As New AcqTr
                    For Each drp As DataRow In a1
                        Dim AcqTrDt As DataTable = New AcqTr().ReturnDtDatoApp(drp("ID"))
                        ' Appointments that already own an AcqTr row are skipped.
                        If AcqTrDt.Rows.Count = 0 Then
                            Dim AcqTrDt2 As DataTable = atmp.ReturnDtDatoAcq(dr("ID"), "")
                            For Each drs As DataRow In AcqTrDt2.Rows
                                ' The first row of this purchase with no appointment (idApp 0) and
                                ' the appointment's treatment gets linked. Exit For stops the
                                ' scan, so each appointment claims at most one row per pass.
                                If drs("idApp") = 0 And drs("idTr") = drp("Trattamento") Then
                                    Dim atmpa As New AcqTr
                                    atmpa.CaricaDati(drs("ID"))
                                    atmpa.AppuntamentoCollegato = New Appuntamento With {.ID = drp("ID")}
                                    atmpa.edit(atmpa.ID, True)
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            End If
        Next
    End Sub
End Module
