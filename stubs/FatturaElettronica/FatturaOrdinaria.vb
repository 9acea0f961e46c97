' Stands in for the FatturaElettronica library: the ordinary invoice (FatturaPA 1.2, FPR12) and
' its writing as XML in the element order of the published schema.
Imports System.Globalization
Imports System.Xml

Namespace FatturaElettronica.Defaults
    Public Enum Instance
        Privati
    End Enum
End Namespace

Namespace FatturaElettronica.Ordinaria

    Public Class FatturaOrdinaria
        Private Const NamespaceFatturaPA As String = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"

        Public Property Versione As String
        Public Property FatturaElettronicaHeader As New FatturaElettronicaHeader.FatturaElettronicaHeader
        Public Property FatturaElettronicaBody As New List(Of FatturaElettronicaBody.FatturaElettronicaBody)

        ''' <summary>An invoice between private parties is sent in format FPR12.</summary>
        Public Shared Function CreateInstance(tipo As Defaults.Instance) As FatturaOrdinaria
            Dim f As New FatturaOrdinaria With {.Versione = "FPR12"}
            f.FatturaElettronicaHeader.DatiTrasmissione.FormatoTrasmissione = f.Versione
            Return f
        End Function

        Public Sub WriteXml(w As XmlWriter)
            If w.WriteState = WriteState.Start Then w.WriteStartDocument()
            w.WriteStartElement("p", "FatturaElettronica", NamespaceFatturaPA)
            w.WriteAttributeString("versione", Versione)
            FatturaElettronicaHeader.Scrivi(w)
            For Each b In FatturaElettronicaBody
                b.Scrivi(w)
            Next
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>Writes the simple elements: empty or unset optional values are left out.</summary>
    Friend Module ScritturaXml
        ''' <summary>Amounts and rates of two decimals (Amount2DecimalType, RateType).</summary>
        Friend Const Due As String = "0.00"
        ''' <summary>Prices and quantities of two to eight decimals (Amount8DecimalType, QuantitaType).</summary>
        Friend Const Otto As String = "0.00######"

        Friend Sub Testo(w As XmlWriter, nome As String, valore As String)
            If Not String.IsNullOrEmpty(valore) Then w.WriteElementString(nome, valore)
        End Sub

        Friend Sub Decimale(w As XmlWriter, nome As String, valore As Decimal?, formato As String)
            If valore.HasValue Then w.WriteElementString(nome, valore.Value.ToString(formato, CultureInfo.InvariantCulture))
        End Sub
    End Module
End Namespace

Namespace FatturaElettronica.Common
    Public Class ScontoMaggiorazione
        ''' <summary>SC (sconto) or MG (maggiorazione).</summary>
        Public Property Tipo As String
        Public Property Percentuale As Decimal?
        Public Property Importo As Decimal?

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("ScontoMaggiorazione")
            Ordinaria.Testo(w, "Tipo", Tipo)
            Ordinaria.Decimale(w, "Percentuale", Percentuale, Ordinaria.Due)
            Ordinaria.Decimale(w, "Importo", Importo, Ordinaria.Otto)
            w.WriteEndElement()
        End Sub
    End Class
End Namespace
