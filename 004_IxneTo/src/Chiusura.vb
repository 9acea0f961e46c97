''' <summary>
''' Holds one day's cash closing for a centre: Calcola asks a Fattura bound to that centre for the
''' day's total and its cash part, then derives the net, tax and POS amounts.
''' </summary>
Public Class Chiusura
    Property Totale As Decimal = 0
    Property POS As Decimal = 0
    Property Contanti As Decimal = 0
    Property Imponibile As Decimal = 0
    Property ImportoIVA As Decimal = 0
    Property Data As DateTime
    Property Centro As Centro
    Sub New()
        Centro = New Centro
    End Sub
    Sub New(totale As Decimal, pos As Decimal, contanti As Decimal, imponibile As Decimal, iva As Decimal, centro As Centro)
        Me.Totale = totale
        Me.POS = pos
        Me.Contanti = contanti
        Me.Imponibile = imponibile
        Me.ImportoIVA = iva
        Me.Centro = centro
    End Sub
    Sub Calcola(Centro As Centro, Data As DateTime)
        Dim f As New Fattura
        f.Centro = Centro
        Me.Centro = Centro
        Me.Data = Data
        Totale = f.TotaleGiornaliero(Data)
        ' A Totale of 122 gives Imponibile 100 and ImportoIVA 22, and POS is whatever part of the
        ' total is not cash.
        Imponibile = Totale / 1.22
        ImportoIVA = Totale - Imponibile
        Contanti = f.TotaleGiornaliero("Contanti", Data)
        POS = Totale - Contanti
    End Sub
End Class
