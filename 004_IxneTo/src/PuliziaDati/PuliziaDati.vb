Imports System.ComponentModel
Imports System.Data.SqlServerCe

Namespace PuliziaDati
    Module PuliziaDati
        Private sqlEngine As New SQLQuery
        ''' <summary>
        ''' Deletes data dated up to annoFine. The first pass removes link rows together with their
        ''' appointment and Acq. The second removes orphaned appointments, and the third removes
        ''' orphaned Acq records. A fourth pass handles Movimento when primaNota is True. Every pass
        ''' checks bgw for cancellation on each row and returns at once if it is set, which skips
        ''' the completion message. bgw must have progress reporting enabled.
        ''' </summary>
        Friend Sub Pulisci(annoFine As Integer, ByRef bgw As BackgroundWorker, primaNota As Boolean)

            Dim i As Integer = 0

            Dim sql As String = "select AcqTr.ID, AcqTr.idTr, AcqTr.idApp, Appuntamento.Data, AcqTr.idAcquisto, Acquisti.Data AS DataAcquisto, Acq.Data AS DataAcq, Acq.ID As ID_Acq 
from AcqTr 
left outer join Appuntamento on AcqTr.idApp=Appuntamento.ID 
left outer join Acquisti on AcqTr.idAcquisto=Acquisti.ID 
left outer join Acq ON Acquisti.ID_Acq = Acq.ID "

            Dim dtAcqTr As DataTable = sqlEngine.RestituisciDataTable(New SqlCeCommand(sql))

            For Each dr As DataRow In dtAcqTr.Rows

                If bgw.CancellationPending Then Return

                ' A link row whose Acq is dated after annoFine is kept entirely, appointment
                ' included; a null Acq date does not protect it.
                If Not IsDBNull(dr("DataAcq")) AndAlso CDate(dr("DataAcq")).Year > annoFine Then

                Else

                    ' With annoFine 2020, an appointment in 2021 keeps the row, while one in 2019
                    ' or with a null date lets it be deleted.
                    If Not IsDBNull(dr("Data")) AndAlso CDate(dr("Data")).Year > annoFine Then
                        Continue For
                    End If

                    Dim eliminato As Boolean = False
                    If Not IsDBNull(dr("idApp")) Then

                        Dim app As New Appuntamento
                        app.EliminaAppuntamentoECollegati(CInt(dr("idApp")))
                        eliminato = True

                    End If

                    If Not IsDBNull(dr("ID_Acq")) Then
                        Dim acq As New Acq
                        acq.DeleteAcquistiCollegati(CInt(dr("ID_Acq")), True)
                        acq.Delete(CInt(dr("ID_Acq")))
                        eliminato = True

                    End If

                    ' The link row is removed only when something it pointed to was deleted, so a
                    ' row with neither idApp nor ID_Acq stays.
                    If eliminato Then
                        Dim acqTr As New AcqTr
                        acqTr.delete(CInt(dr("ID")))
                    End If

                    i += 1

                    ' i counts only processed rows against the full total. With 200 rows and 50
                    ' processed this reports 25, so the bar can end below 100 when rows are
                    ' skipped.
                    bgw.ReportProgress(CInt(i * 100 / dtAcqTr.Rows.Count))

                End If

            Next


            i = 0
            ' Reloaded so that only link rows surviving the first pass, those tied to later years,
            ' protect the appointments and Acq records below.
            dtAcqTr = sqlEngine.RestituisciDataTable(New SqlCeCommand(sql))
            Dim dtApp As DataTable = sqlEngine.RestituisciDataTable(New SqlCeCommand("select * from Appuntamento where DATEPART(YEAR, Data)<='" & annoFine & "'"))
            For Each dr As DataRow In dtApp.Rows

                If bgw.CancellationPending Then Return

                ' An appointment with no surviving link row is deleted along with its related
                ' data.
                If dtAcqTr.Select("idApp='" & dr("ID") & "'").Length = 0 Then

                    Dim app As New Appuntamento
                    app.EliminaAppuntamentoECollegati(CInt(dr("ID")))

                    i += 1

                    bgw.ReportProgress(CInt(i * 100 / dtApp.Rows.Count))

                End If

            Next

            i = 0
            Dim dtAcq As DataTable = sqlEngine.RestituisciDataTable(New SqlCeCommand("select * from Acq where DATEPART(YEAR, Data)<='" & annoFine & "'"))
            For Each dr As DataRow In dtAcq.Rows

                If bgw.CancellationPending Then Return

                If dtAcqTr.Select("ID_Acq='" & dr("ID") & "'").Length = 0 Then

                    Dim acq As New Acq
                    ' As in the first pass, the linked purchases go first and the Acq record
                    ' itself after.
                    acq.DeleteAcquistiCollegati(CInt(dr("ID")), True)
                    acq.Delete(CInt(dr("ID")))

                    i += 1

                    bgw.ReportProgress(CInt(i * 100 / dtAcq.Rows.Count))

                End If

            Next

            If primaNota Then

                i = 0

                Dim dtMov As DataTable = sqlEngine.RestituisciDataTable(New SqlCeCommand("select * from Movimento where DATEPART(YEAR, Data)<='" & annoFine & "'"))
                For Each dr As DataRow In dtMov.Rows

                    If bgw.CancellationPending Then Return

                    ' A movement is kept only when its idIncasso matches the ID_Acq of a surviving
                    ' link row; a null idIncasso always means deletion.
                    If IsDBNull(dr("idIncasso")) OrElse dtAcqTr.Select("ID_Acq='" & dr("idIncasso") & "'").Length = 0 Then
                        Dim mov As New Movimento
                        mov.Delete(CInt(dr("ID")), False)
                        i += 1
                        bgw.ReportProgress(CInt(i * 100 / dtMov.Rows.Count))

                    End If

                Next

            End If

            funzioni_pubbliche.MsgBox("Operazione completata!", MessageBoxIcon.Information)

        End Sub

        ''' <summary>
        ''' Follows the public tables from appointment to link row, then to purchase, then to Acq,
        ''' taking the first match at each step. It returns True only when that Acq is dated after
        ''' annoFine, and any lookup that finds nothing yields False.
        ''' </summary>
        Private Function ControllaAnnoAcquistoCollegato(annoFine As Integer, idApp As Integer) As Boolean

            Dim ricercaAcqTr() As DataRow = dtPublic._dtAcqTrPublic.Select("idApp='" & idApp & "'")
            If ricercaAcqTr.Length > 0 Then

                Dim ricercaAcquisto() As DataRow = dtPublic._DtAcquistiPublic.Select("idAcquisto='" & ricercaAcqTr(0)("idAcquisto") & "'")
                If ricercaAcquisto.Length > 0 Then

                    Dim ricercaAcq() As DataRow = dtPublic._DtAcqPublic.Select("ID='" & ricercaAcquisto(0)("ID_Acq") & "'")
                    If ricercaAcq.Length > 0 Then

                        If CDate(ricercaAcq(0)("Data")).Year > annoFine Then
                            Return True
                        Else
                            Return False
                        End If

                    End If

                End If

            End If

            Return False

        End Function

    End Module
End Namespace
