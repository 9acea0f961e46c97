' Stands in for the FatturaElettronica library: the header of the FatturaPA 1.2 invoice
' (trasmissione, cedente/prestatore, cessionario/committente).
Imports System.Xml
Imports FatturaElettronica.Ordinaria.ScritturaXml

Namespace FatturaElettronica.Ordinaria.FatturaElettronicaHeader

    ''' <summary>
    ''' Only three parts of the header are here. The library's header also has
    ''' RappresentanteFiscale, TerzoIntermediarioOSoggettoEmittente and SoggettoEmittente, which
    ''' this stub can neither set nor write.
    ''' </summary>
    Public Class FatturaElettronicaHeader
        Public Property DatiTrasmissione As New DatiTrasmissione
        Public Property CedentePrestatore As New CedentePrestatore
        Public Property CessionarioCommittente As New CessionarioCommittente

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("FatturaElettronicaHeader")
            DatiTrasmissione.Scrivi(w)
            CedentePrestatore.Scrivi(w)
            CessionarioCommittente.Scrivi(w)
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>
    ''' The library's DatiTrasmissione also carries ContattiTrasmittente and PECDestinatario. This
    ''' stub has no such properties, so neither element is ever written.
    ''' </summary>
    Public Class DatiTrasmissione
        Public Property IdTrasmittente As New IdFiscale
        Public Property ProgressivoInvio As String
        Public Property FormatoTrasmissione As String
        Public Property CodiceDestinatario As String

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("DatiTrasmissione")
            IdTrasmittente.Scrivi(w, "IdTrasmittente")
            Testo(w, "ProgressivoInvio", ProgressivoInvio)
            Testo(w, "FormatoTrasmissione", FormatoTrasmissione)
            Testo(w, "CodiceDestinatario", CodiceDestinatario)
            w.WriteEndElement()
        End Sub
    End Class

    Public Class IdFiscale
        Public Property IdPaese As String
        Public Property IdCodice As String

        Friend Sub Scrivi(w As XmlWriter, nome As String)
            If String.IsNullOrEmpty(IdCodice) Then Return
            w.WriteStartElement(nome)
            Testo(w, "IdPaese", IdPaese)
            Testo(w, "IdCodice", IdCodice)
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>What seller and buyer share; the element is named after the class.</summary>
    Public MustInherit Class Soggetto
        Public Property DatiAnagrafici As New DatiAnagrafici
        Public Property Sede As New Sede

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement(Me.GetType().Name)
            DatiAnagrafici.Scrivi(w)
            Sede.Scrivi(w)
            ScriviContatti(w)
            w.WriteEndElement()
        End Sub

        Friend Overridable Sub ScriviContatti(w As XmlWriter)
        End Sub
    End Class

    Public Class CedentePrestatore
        Inherits Soggetto
        Public Property Contatti As New Contatti

        Friend Overrides Sub ScriviContatti(w As XmlWriter)
            Contatti.Scrivi(w)
        End Sub
    End Class

    Public Class CessionarioCommittente
        Inherits Soggetto
    End Class

    Public Class DatiAnagrafici
        Public Property IdFiscaleIVA As New IdFiscale
        Public Property CodiceFiscale As String
        Public Property Anagrafica As New Anagrafica
        ''' <summary>Written for the seller only (RF01 ordinario, RF19 forfettario).</summary>
        Public Property RegimeFiscale As String

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("DatiAnagrafici")
            IdFiscaleIVA.Scrivi(w, "IdFiscaleIVA")
            Testo(w, "CodiceFiscale", CodiceFiscale)
            Anagrafica.Scrivi(w)
            Testo(w, "RegimeFiscale", RegimeFiscale)
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>
    ''' The library's Anagrafica also has Titolo and CodEORI, which are missing here.
    ''' </summary>
    Public Class Anagrafica
        Public Property Denominazione As String
        Public Property Nome As String
        Public Property Cognome As String

        ''' <summary>A company name, or else the person's name and surname.</summary>
        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("Anagrafica")
            ' When Denominazione is set, Nome and Cognome are dropped even if filled. The library
            ' writes each property that has a value.
            If String.IsNullOrEmpty(Denominazione) Then
                Testo(w, "Nome", Nome)
                Testo(w, "Cognome", Cognome)
            Else
                Testo(w, "Denominazione", Denominazione)
            End If
            w.WriteEndElement()
        End Sub
    End Class

    Public Class Sede
        Public Property Indirizzo As String
        Public Property NumeroCivico As String
        Public Property CAP As String
        Public Property Comune As String
        Public Property Provincia As String
        Public Property Nazione As String

        Friend Sub Scrivi(w As XmlWriter)
            w.WriteStartElement("Sede")
            Testo(w, "Indirizzo", Indirizzo)
            Testo(w, "NumeroCivico", NumeroCivico)
            Testo(w, "CAP", CAP)
            Testo(w, "Comune", Comune)
            Testo(w, "Provincia", Provincia)
            Testo(w, "Nazione", Nazione)
            w.WriteEndElement()
        End Sub
    End Class

    Public Class Contatti
        Public Property Telefono As String
        Public Property Email As String

        Friend Sub Scrivi(w As XmlWriter)
            If String.IsNullOrEmpty(Telefono) AndAlso String.IsNullOrEmpty(Email) Then Return
            w.WriteStartElement("Contatti")
            Testo(w, "Telefono", Telefono)
            Testo(w, "Email", Email)
            w.WriteEndElement()
        End Sub
    End Class
End Namespace
