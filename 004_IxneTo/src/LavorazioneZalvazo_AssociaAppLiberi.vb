' Gives purchase records to appointments from today or earlier that are not deleted and whose
' idApp equals their own ID. Each such appointment's current Acq and Acquisti rows are deleted. A
' new header at the appointment price plus 22% tax is written and the appointment is linked to it.
' A purchase line follows, and then the AcqTr row is either updated or created. The shared cached
' tables _dtAcqTrPublic and _dtAppPublic are loaded on first use. Each new ID is read back by
' RecuparaIdentity, so every insert must be followed at once by its read. Any exception ends the
' whole run in CatchError.
Option Compare Text

Module LavorazioneZalvazo_AssociaAppLiberi
    Dim sqlEng As New SQLQuery
    Friend Sub AssociaAppuntamentiLiberi()
        Try
            Dim dt = New Appuntamento().DataTableDayFinoA(DateTime.Today.Date, " AND DEL='False'")
            For Each riga As DataRow In dt.Rows
                ' Rows whose idApp differs from their own ID are skipped.
                If riga("idApp") <> riga("ID") Then
                    Continue For
                End If
                Dim idApp As Integer = riga("ID")
                ' The AcqTr table is loaded only once and the same copy is reused for every row
                ' that follows.
                If IsNothing(_dtAcqTrPublic) Then
                    _dtAcqTrPublic = New AcqTr().ReturnDt("main")
                End If
                Dim rigaAcqUp = _dtAcqTrPublic.Select("idApp='" & idApp & "'")
                ' There are three cases. An AcqTr row with idAcquisto 0 is relinked, an AcqTr row
                ' with any other idAcquisto is left alone, and a missing row is created.
                If rigaAcqUp.Length > 0 Then
                    If rigaAcqUp(0)("idAcquisto") = 0 Then
                        CreaCatena_UpdateAcqTr(idApp)
                    End If
                Else
                    CreaCatena_CreateAcqTr(idApp)
                End If
            Next
            MsgBox("Operazione effettuata con successo!", MsgBoxStyle.Information)
        Catch ex As Exception
            CatchError(ex)
        End Try
    End Sub
    Private Sub CreaCatena_UpdateAcqTr(idApp As Integer)
        Dim app As New Appuntamento
        If IsNothing(_dtAppPublic) Then
            _dtAppPublic = New Appuntamento().AppuntamentiDT("")
        End If
        ' If the cached appointment table has no row with this ID, indexing (0) throws and the
        ' caller's Catch stops the run.
        app.CaricaDati(_dtAppPublic.Select("ID='" & idApp & "'")(0))
        Dim tratt As Trattamento = app.Trattamento

        ' The gross price is the net price times 1.22, rounded to cents, so 50 becomes 61.00 and
        ' 12.345 becomes 15.06.
        Dim preztotIva As Decimal = Math.Round(tratt.Prezzo * 1.22, 2)
        ' The existing header and its lines are removed before the new ones are written.
        sqlEng.EseguiNonQuery("delete from Acq where ID='" & app.ID_Acq & "'")
        sqlEng.EseguiNonQuery("delete from Acquisti where ID_Acq='" & app.ID_Acq & "'")
        Dim acqNuovo As New Acq(app.Data.Date, tratt.Prezzo, 0, preztotIva, True, New Cliente With {.ID = app.Cliente.ID}, "Contanti", "", 22, "", False, False, False, "", "", 0, 0)
        acqNuovo.AddToDb(False)

        ' RecuparaIdentity returns MAX(ID), so this only picks up the new header when it runs
        ' right after AddToDb.
        Dim idAcq = RecuparaIdentity("Acq")
        sqlEng.EseguiNonQuery("update Appuntamento set ID_Acq='" & idAcq & "', Provvisorio='False' where ID='" & app.ID & "'")

        Dim Acquisto As New Acquisto(tratt.ID, app.Data.Date, New Promo With {.ID = 0}, False, idAcq, tratt.Prezzo, 0)
        Acquisto.iva = 22
        Acquisto.idAcquisto = 0
        Acquisto.AddToDb(True)

        Dim idacquisto = RecuparaIdentity("Acquisti")

        If IsNothing(_dtAcqTrPublic) Then
            _dtAcqTrPublic = New AcqTr().ReturnDt("main")
        End If
        Dim rigaAcqUp = _dtAcqTrPublic.Select("idApp='" & app.ID & "'")
        ' The row was found by the caller, so rigaAcqUp(0) exists here.
        sqlEng.EseguiNonQuery("update AcqTr set idAcquisto='" & idacquisto & "' where ID='" & rigaAcqUp(0)("ID") & "'")


    End Sub
    Private Sub CreaCatena_CreateAcqTr(idApp As Integer)
        Dim app As New Appuntamento
        If IsNothing(_dtAppPublic) Then
            _dtAppPublic = New Appuntamento().AppuntamentiDT("")
        End If
        app.CaricaDati(_dtAppPublic.Select("ID='" & idApp & "'")(0))
        Dim tratt As Trattamento = app.Trattamento

        Dim preztotIva As Decimal = Math.Round(tratt.Prezzo * 1.22, 2)
        sqlEng.EseguiNonQuery("delete from Acq where ID='" & app.ID_Acq & "'")
        sqlEng.EseguiNonQuery("delete from Acquisti where ID_Acq='" & app.ID_Acq & "'")
        Dim acqNuovo As New Acq(app.Data.Date, tratt.Prezzo, 0, preztotIva, True, New Cliente With {.ID = app.Cliente.ID}, "Contanti", "", 22, "", False, False, False, "", "", 0, 0)
        acqNuovo.AddToDb(False)

        Dim idAcq = RecuparaIdentity("Acq")
        sqlEng.EseguiNonQuery("update Appuntamento set ID_Acq='" & idAcq & "', Provvisorio='False' where ID='" & app.ID & "'")

        Dim Acquisto As New Acquisto(tratt.ID, app.Data.Date, New Promo With {.ID = 0}, False, idAcq, tratt.Prezzo, 0)
        Acquisto.iva = 22
        Acquisto.idAcquisto = 0
        Acquisto.AddToDb(True)

        ' The Acquisti identity is read inline, straight after the line's AddToDb, and the new
        ' AcqTr row points at it.
        Dim AcquistoTr As New AcqTr(tratt, New Promo, app, New Acquisto With {.ID = RecuparaIdentity("Acquisti")}, 0)
        AcquistoTr.AddToDB()
    End Sub
End Module
