''' <summary>
''' Decimal helpers for VAT extraction, discounts and percentages; they hold no state and call
''' nothing else.
''' </summary>
Module CalcoliPercentuali
    Public Function CalcolaIvaDaTotale(Totale As Decimal, IVA As Decimal) As Decimal
        'Estraggo l'iva dal totale
        Dim TotaleFinale As Decimal
        ' Example: Totale 122 with IVA 22 gives a divisor of 1.22, a net of 100 and a returned VAT
        ' of 22.
        Dim Totale100 As Decimal = (100 + IVA) / 100
        Dim TotaleDivisoLei As Decimal = Totale / Totale100
        TotaleFinale = Totale - TotaleDivisoLei
        Return TotaleFinale
    End Function
    Function CalcolaSconto(Prezzo As Decimal, Sconto As Double) As Decimal
        CalcolaSconto = 0
        ' Example: Prezzo 80 with Sconto 25 gives 20 off, so 60 is returned.
        Dim TmpPrezzo As Decimal = (Prezzo / 100) * Sconto
        Return Prezzo - TmpPrezzo
    End Function
    Function CalcolaPercentuale(Totale As Decimal, perc As Decimal) As Decimal
        ' Example: 200 at 15 gives 30.
        Return (Totale * perc) / 100
    End Function
End Module
