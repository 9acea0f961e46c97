' Stands in for the FatturaElettronica library: the body of the FatturaPA 1.2 invoice
' (dati generali, beni e servizi, pagamento).
Imports System.Xml
Imports FatturaElettronica.Common
Imports FatturaElettronica.Ordinaria.ScritturaXml

Namespace FatturaElettronica.Ordinaria.FatturaElettronicaBody

    ''' <summary>
    ''' The body here has only general data, goods and services, and payments; the library's body
    ''' also has vehicle data and attachments.
    ''' </summary>
    Public Class FatturaElettronicaBody
        Public Property DatiGenerali As New DatiGenerali
        Public Property DatiBeniServizi As New DatiBeniServizi.DatiBeniServizi
        Public Property DatiPagamento As New List(Of DatiPagamento.DatiPagamento)

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("FatturaElettronicaBody")
            DatiGenerali.Scrivi(w)
            DatiBeniServizi.Scrivi(w)
            For Each p In DatiPagamento
                p.Scrivi(w)
            Next
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>
    ''' DatiGenerali holds only the document data in this stub; the library's class also holds
    ''' purchase orders, contracts, transport documents and other linked data.
    ''' </summary>
    Public Class DatiGenerali
        Public Property DatiGeneraliDocumento As New DatiGeneraliDocumento

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("DatiGenerali")
            DatiGeneraliDocumento.Scrivi(w)
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>
    ''' The library's DatiGeneraliDocumento also has withholding tax, pension fund data, rounding,
    ''' causale lines and Art73; none of these exist or get written here.
    ''' </summary>
    Public Class DatiGeneraliDocumento
        ''' <summary>TD01 fattura, TD02 acconto/anticipo su fattura.</summary>
        Public Property TipoDocumento As String
        Public Property Divisa As String
        Public Property Data As Date
        Public Property Numero As String
        Public Property DatiBollo As New DatiBollo
        Public Property ScontoMaggiorazione As New List(Of ScontoMaggiorazione)
        Public Property ImportoTotaleDocumento As Decimal?

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("DatiGeneraliDocumento")
            Testo(w, "TipoDocumento", TipoDocumento)
            Testo(w, "Divisa", Divisa)
            Testo(w, "Data", Data.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture))
            Testo(w, "Numero", Numero)
            DatiBollo.Scrivi(w)
            For Each s In ScontoMaggiorazione
                s.Scrivi(w)
            Next
            Decimale(w, "ImportoTotaleDocumento", ImportoTotaleDocumento, Due)
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>Virtual stamp duty: written only when an amount is set.</summary>
    Public Class DatiBollo
        Public Property ImportoBollo As Decimal?

        Friend Sub Scrivi(w As XmlWriter)
            If Not ImportoBollo.HasValue Then Return
            w.WriteStartElement("DatiBollo")
            ' BolloVirtuale is always written as "SI" once an amount is set; the library has
            ' BolloVirtuale as a property the caller fills in.
            Testo(w, "BolloVirtuale", "SI")
            Decimale(w, "ImportoBollo", ImportoBollo, Due)
            w.WriteEndElement()
        End Sub
    End Class
End Namespace

Namespace FatturaElettronica.Ordinaria.FatturaElettronicaBody.DatiBeniServizi

    Public Class DatiBeniServizi
        Public Property DettaglioLinee As New List(Of DettaglioLinee)
        Public Property DatiRiepilogo As New List(Of DatiRiepilogo)

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("DatiBeniServizi")
            For Each l In DettaglioLinee
                l.Scrivi(w)
            Next
            For Each r In DatiRiepilogo
                r.Scrivi(w)
            Next
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>
    ''' Unlike the library's DettaglioLinee, there is no article code, period start and end,
    ''' withholding flag or other management data.
    ''' </summary>
    Public Class DettaglioLinee
        Public Property NumeroLinea As Integer
        Public Property Descrizione As String
        Public Property Quantita As Decimal?
        Public Property UnitaMisura As String
        Public Property PrezzoUnitario As Decimal
        Public Property ScontoMaggiorazione As New List(Of ScontoMaggiorazione)
        Public Property PrezzoTotale As Decimal
        Public Property AliquotaIVA As Decimal
        ''' <summary>Why no VAT is charged at rate 0 (e.g. N2.2).</summary>
        Public Property Natura As String

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("DettaglioLinee")
            Testo(w, "NumeroLinea", NumeroLinea.ToString())
            Testo(w, "Descrizione", Descrizione)
            Decimale(w, "Quantita", Quantita, Otto)
            Testo(w, "UnitaMisura", UnitaMisura)
            Decimale(w, "PrezzoUnitario", PrezzoUnitario, Otto)
            For Each s In ScontoMaggiorazione
                s.Scrivi(w)
            Next
            Decimale(w, "PrezzoTotale", PrezzoTotale, Otto)
            Decimale(w, "AliquotaIVA", AliquotaIVA, Due)
            Testo(w, "Natura", Natura)
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>The totals of one VAT rate.</summary>
    Public Class DatiRiepilogo
        Public Property AliquotaIVA As Decimal
        Public Property Natura As String
        Public Property ImponibileImporto As Decimal
        Public Property Imposta As Decimal
        Public Property RiferimentoNormativo As String

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("DatiRiepilogo")
            Decimale(w, "AliquotaIVA", AliquotaIVA, Due)
            Testo(w, "Natura", Natura)
            Decimale(w, "ImponibileImporto", ImponibileImporto, Due)
            Decimale(w, "Imposta", Imposta, Due)
            Testo(w, "RiferimentoNormativo", RiferimentoNormativo)
            w.WriteEndElement()
        End Sub
    End Class
End Namespace

Namespace FatturaElettronica.Ordinaria.FatturaElettronicaBody.DatiPagamento

    Public Class DatiPagamento
        ''' <summary>TP01 a rate, TP02 completo, TP03 anticipo.</summary>
        Public Property CondizioniPagamento As String
        Public Property DettaglioPagamento As New List(Of DettaglioPagamento)

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("DatiPagamento")
            Testo(w, "CondizioniPagamento", CondizioniPagamento)
            For Each d In DettaglioPagamento
                d.Scrivi(w)
            Next
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>
    ''' Only the payment method and amount exist here; the library's DettaglioPagamento also has due
    ''' dates, beneficiary, bank and IBAN data.
    ''' </summary>
    Public Class DettaglioPagamento
        ''' <summary>MP01 contanti, MP08 carta di pagamento, ...</summary>
        Public Property ModalitaPagamento As String
        Public Property ImportoPagamento As Decimal

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("DettaglioPagamento")
            Testo(w, "ModalitaPagamento", ModalitaPagamento)
            Decimale(w, "ImportoPagamento", ImportoPagamento, Due)
            w.WriteEndElement()
        End Sub
    End Class
End Namespace
