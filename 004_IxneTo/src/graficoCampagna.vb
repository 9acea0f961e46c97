' Charts each non-deleted campaign as its own series holding one point: the VAT-inclusive purchase
' total of that campaign's clients. On load the chart is cleared and filled from the campaign
' table, calling returnTotaleGenerato once per campaign. The client and purchase tables are cached
' in dtPublic: they are loaded only when still Nothing, then reused by later calls.
Option Compare Text
Public Class graficoCampagna
    Private Sub graficoCampagna_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Chart1.Series.Clear()
        Dim dt As DataTable = New campagna().returnDTnoDEL
        Dim i As Integer = 0
        For Each row As DataRow In dt.Rows
            Me.Chart1.Series.Add("Campagna" & i).LegendText = row("Nome").ToString()
            ' Index i points at the series just added, because Clear emptied the collection before
            ' the loop.
            Me.Chart1.Series(i).Points.AddY(returnTotaleGenerato(row("ID")))
            i += 1
        Next
    End Sub

    Function returnTotaleGenerato(idCampagna As Integer) As Decimal
        If IsNothing(dtPublic._dtClientiPublic) Then
            dtPublic._dtClientiPublic = New Cliente() With {.Centro = ModuloAccesso.CentroUtente}.RestituisciDTconEliminati("main")
        End If

        Dim dt() As DataRow = dtPublic._dtClientiPublic.Select("DEL='False' AND idCampagna='" & idCampagna & "'")
        Dim query As String = ""
        For Each row As DataRow In dt
            If query <> "" Then
                ' Joins one equality per client with OR, e.g. clients 3 and 7 give "ID_Cliente =
                ' '3' OR ID_Cliente='7'".
                query = query & " OR ID_Cliente='" & row("ID") & "'"
            Else
                query = "ID_Cliente = '" & row("ID") & "'"
            End If
        Next
        If query <> "" Then
            If IsNothing(dtPublic._DtAcqPublic) Then
                dtPublic._DtAcqPublic = New Acq().ReturnDTTot("")
            End If
            ' Keeps only non-deleted purchases with an empty idAcq that belong to one of the
            ' campaign's clients.
            Dim dt2() As DataRow = dtPublic._DtAcqPublic.Select("idAcq='' AND DEL='False' AND (" & query & ")")
            Dim tot As Decimal
            tot = 0
            For Each row2 As DataRow In dt2
                ' Adds VAT to each line, e.g. Totale 100 with IVA 22 adds 100 * 1.22 = 122.
                tot = tot + row2("Totale") * (1 + (row2("IVA") / 100))
            Next
            returnTotaleGenerato = Math.Round(tot, 2)
        Else
            ' A campaign with no active clients yields 0 and skips the purchase lookup.
            returnTotaleGenerato = 0
        End If
    End Function


End Class
