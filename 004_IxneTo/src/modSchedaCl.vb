''' <summary>
''' Builds the client sheet: a copy of the cached client table with two added columns. Speso holds
''' each client's total of non-deleted purchases with an empty idAcq. Point ranks that total against
''' the average purchase on a scale of 1 to 7.
''' </summary>
Module modSchedaCl
    'MODULO SCHEDA CLIENTE


    Public _dtModuloSchedaClientiPublic As DataTable = Nothing
    Public Function InizializeModuloScheda() As DataTable
        If IsNothing(_dtClientiPublic) Then _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        Dim dtRit As DataTable = _dtClientiPublic.Copy
        If IsNothing(_DtAcqPublic) Then _DtAcqPublic = New Acq().ReturnDTTot("")
        dtRit.Columns.Add("Speso", GetType(Decimal))
        dtRit.Columns.Add("Point", GetType(Integer))

        Dim Totale As Decimal = 0
        Dim dtAcqTot = _DtAcqPublic.Select("DEL ='False' AND idAcq = ''")
        Dim Conta As Integer = dtAcqTot.Length
        For Each riga In dtAcqTot
            Totale = Totale + riga("Totale")
        Next

        Dim point As Decimal = 0
        If Conta > 0 Then
            ' point is the average Totale per qualifying purchase, so 3 purchases worth 300 in all
            ' give 100.
            point = Math.Round(Totale / Conta, 3)
        End If

        For Each row As DataRow In dtRit.Rows
            Dim dtAcq = _DtAcqPublic.Select("ID_Cliente='" & row("ID") & "' AND DEL ='False' AND idAcq = ''")
            Dim TotaleClasse As Decimal = 0
            For Each riga In dtAcq
                TotaleClasse = TotaleClasse + riga("Totale")

            Next
            row("Speso") = TotaleClasse
            Dim IntVal As Integer = 0
            If point > 0 Then
                ' The score is Fix(2 × spent / average). With an average of 100, spending 180
                ' gives 3, and spending 500 gives 10, which is capped at 7.
                IntVal = Fix(TotaleClasse * 10 / point / 5)
            End If
            ' Clients who spent nothing, or when there are no purchases at all, still get the
            ' minimum score of 1.
            If IntVal < 1 Then
                IntVal = 1
            End If
            If IntVal > 7 Then
                IntVal = 7
            End If

            row("Point") = IntVal

        Next
        Return dtRit
    End Function
End Module
