' Writes an "A dedurre" line to an Excel worksheet, deducting an advance paid on an earlier
' invoice from the one being built, and moves the caller's row cursor past it.
Imports FatturaElettronica

Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Public Class NuovaFattura
    Inherits System.Windows.Forms.Form

    Friend Sub scriviADedurre(ByRef ws As ExcelWorksheet, ByRef element As Integer, ByRef dtProgr As DataTable, ByRef indexStart As Integer)
        If IsNothing(dtPublic._DtAcqPublic) Then
            ' The shared acquisitions table is loaded once and reused on later calls.
            dtPublic._DtAcqPublic = (New Acq).ReturnDTTot("")
        End If
        Dim a() = dtPublic._DtAcqPublic.Select("idBors='" & element & "'")
        ' With no acquisition for this idBors, nothing is written and indexStart stays unchanged.
        If a.Length > 0 Then
            ' The number from dtProgr is preferred; the receipt number nRicevuta is used only when
            ' no row there matches the acquisition ID.
            Dim progro() = dtProgr.Select("idAcq='" & a(0)("ID") & "'")
            If progro.Length > 0 Then
                ws.Cells(indexStart, 1).Value = "A dedurre acconto su Fattura N. " & progro(0)("num") & " del " & CDate(a(0)("Data")).ToShortDateString
            Else
                ws.Cells(indexStart, 1).Value = "A dedurre acconto su Fattura N. " & a(0)("nRicevuta").ToString & " del " & CDate(a(0)("Data")).ToShortDateString
            End If
            ws.Cells(indexStart, 1, indexStart, 5).Merge = True
            ' ByRef, so the caller's next write lands on the following row.
            indexStart += 1
        End If
    End Sub

End Class
