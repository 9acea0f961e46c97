' Builds a payment history for one purchase in ListBox1, one line per row returned for idAcq, kept
' in table order while a running sum of Versato is tracked. A row with a null or blank idAcq
' stands for the purchase itself. Any other row is a deposit, described as settling the purchase
' once the running sum matches the VAT-inclusive total.
Option Compare Text
Public Class GestioneAcconti
    ''' <summary>
    ''' Must be set before the form is shown, because the Load handler reads it only once.
    ''' </summary>
    Friend idAcq As Integer = 0
    Private Sub GestioneAcconti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        Dim DT As DataTable = New Acq().ReturnDTAcconti(idAcq)
        Dim Acc As Decimal = 0

        Dim A As New Acq
        A.LoadFromID(idAcq)
        ' With Totale 100 and PercIVA 22 this gives 100 + 22 = 122,00, which is the rounded
        ' reference for the settled check further down.
        Dim IvaA As Decimal = FormatNumber((A.Totale + (A.Totale * PercIVA / 100)), 2)

        For Each R As DataRow In DT.Rows
            ' The amount is added before branching, so the check on the running sum already
            ' includes the current row.
            Acc += R("Versato")
            If IsDBNull(R("idAcq")) Then
                ' If the purchase row is the only row, the purchase was paid in full at once. With
                ' more rows, later deposits follow.
                If DT.Rows.Count > 1 Then
                    ListBox1.Items.Add(CDate(R("Data")).ToShortDateString & " - Il cliente ha eseguito l'acquisto per un totale di " & IvaA & SimboloValuta & "  e versato " & FormatNumber(R("Versato"), 2) & SimboloValuta & " - n° ricevuta: " & R("nRicevuta"))
                Else
                    ListBox1.Items.Add(CDate(R("Data")).ToShortDateString & " - Il cliente ha eseguito e saldato completamente l'acquisto per un totale di " & IvaA & SimboloValuta & " - n° ricevuta: " & R("nRicevuta"))
                End If
            Else
                If Trim(R("idAcq")) = "" Then
                If DT.Rows.Count > 1 Then
                    ListBox1.Items.Add(CDate(R("Data")).ToShortDateString & " - Il cliente ha eseguito l'acquisto per un totale di " & IvaA & SimboloValuta & " e versato " & FormatNumber(R("Versato"), 2) & SimboloValuta & " - n° ricevuta: " & R("nRicevuta"))
                Else
                    ListBox1.Items.Add(CDate(R("Data")).ToShortDateString & " - Il cliente ha eseguito e saldato completamente l'acquisto per un totale di " & IvaA & SimboloValuta & " - n° ricevuta: " & R("nRicevuta"))
                End If
            Else
                ' Deposits of 50 and 72 against 122 give Acc 50 and then 122, so only the second
                ' deposit is worded as settling the purchase.
                If FormatNumber(Acc, 2) = IvaA Then
                    ListBox1.Items.Add(CDate(R("Data")).ToShortDateString & " - Il cliente ha versato un acconto di " & FormatNumber(R("Versato"), 2) & SimboloValuta & " saldando completamente l'acquisto - n° ricevuta: " & R("nRicevuta"))
                Else
                    ListBox1.Items.Add(CDate(R("Data")).ToShortDateString & " - Il cliente ha versato un acconto di " & FormatNumber(R("Versato"), 2) & SimboloValuta & " - n° ricevuta: " & R("nRicevuta"))
                End If
            End If
            End If
        Next
    End Sub
End Class
