' Books a chain of back-to-back treatment appointments for the appointment form, and asks the user
' whether to go on when a client has an open balance. For each treatment ID in the collection, the
' writer takes the treatment from a shared cached table and places it at the running end time. It
' marks the appointment's 5-minute slots, inserts the main appointment plus one hidden linked
' record for each further hour it reaches, then ties it to an existing or newly created purchase.
' The running end time grows by each treatment's duration, so collection order decides time order.
Option Compare Text
Imports System.Web.UI.WebControls
Imports IxneTo.TrattScheda
Imports SourceGrid.VistaStyles
Partial Public Class CreateApp
    Inherits System.Windows.Forms.Form

#Region "Varibili interne"

#End Region
#Region "Properites"

    ''' <summary>
    ''' Param.Day supplies the date of the hidden continuation records, while the main appointment
    ''' takes its date from appClone.
    ''' </summary>
    Property Param As New ParamAppInGrid

#End Region
#Region "Funzioni Riciclate"


#End Region


#Region "Funzioni Interne"


    'inserisce gli appuntamenti di trattamenti contigui(senza pause)
    Sub ScriviAppuntamentiContiguiBackground(ByVal appClone As Appuntamento, ByVal appCollection As Collection, ByVal dataFineFirstApp As Date)

        ' Collection is 1-based, so i runs from 1 to count inclusive.
        Dim count As Integer = appCollection.Count

        Dim i As Integer = 1

        While i <= (count)
            Dim tr As New Trattamento


            ' The treatment table is loaded once for the user's centre and then reused by later
            ' loop passes and by any code reading DtPublic.
            If IsNothing(DtPublic._DtTrattPublic) Then
                'carico la tabellaa dei trattamenti

                DtPublic._DtTrattPublic = (New Trattamento With {.Centro = CentroUtente}).ReturnDTAll("main")
            End If
            Dim rows() As DataRow

            rows = DtPublic._DtTrattPublic.Select("ID='" & appCollection(i) & "'")

            ' With no matching ID, tr keeps the values of a freshly constructed Trattamento.
            If rows.Length > 0 Then
                tr.CaricaDati(rows(0), True)
            End If


            ' Seconds are dropped so every start falls on a whole minute.
            Dim dataNewApp As New Date(dataFineFirstApp.Year, dataFineFirstApp.Month, dataFineFirstApp.Day, dataFineFirstApp.Hour, dataFineFirstApp.Minute, 0)

            Dim dataFineNewApp As Date = DateAdd(DateInterval.Minute, tr.Durata, dataNewApp)

            Dim newApp As New Appuntamento(Now, appClone.Cliente, tr, appClone.Data, "", dataNewApp.Hour, CentroUtente, appClone.Operatrice, UtenteLoggato, False, 0, New Cabina With {.ID = appClone.Cabina.ID}, False, 0)
            newApp.idPromo = 0
            newApp.idAppMacc = 0
            Dim appStartPoint() As Boolean = SplitApp5Min(dataNewApp, dataFineNewApp)
            Dim VectorPuntoStart5Min(288) As Boolean
            Dim index As Integer = 0
            ' The start index comes from the minute via MinInizioToNofBool and is treated as
            ' 1-based, hence the minus one when writing the vector.
            Dim indexVector5MinPS As Integer = CInt(MinInizioToNofBool(dataNewApp.Minute.ToString("00")))

            ' Only the leading run of True flags is copied, so the vector marks the contiguous
            ' occupied slots from the start position on.
            While appStartPoint(index) = True
                VectorPuntoStart5Min(indexVector5MinPS - 1) = True
                indexVector5MinPS = indexVector5MinPS + 1
                index = index + 1
            End While
            ' Offset 0 applies the slots of the starting hour to the main appointment.
            newApp = SetMinToApp(VectorPuntoStart5Min, newApp, 0)
            'inserisco appuntamento e lo ricarico
            newApp.InserisciAppuntamento(True)
            ' The identity is read straight after the insert, so no other Appuntamento insert may
            ' come between them.
            Dim lastAppId As Integer = RecuparaIdentity("Appuntamento")

            newApp.SetIDApp(lastAppId, True)
            newApp.ID = lastAppId


            Dim index2 As Integer = 1
            Dim hiddenApps As New List(Of Appuntamento)
            ' Each hour holds 12 five-minute slots, so index 12*index2 is the first slot of the
            ' hour index2 after the start. A run reaching into two later hours yields two hidden
            ' records, each given its own 12-slot offset.
            While VectorPuntoStart5Min(12 * index2) = True

                Dim completeApp As New Appuntamento(Now, appClone.Cliente, tr, Param.Day, TextBox1.Text, dataNewApp.Hour + index2, CentroUtente, appClone.Operatrice, UtenteLoggato, False, 0, New Cabina With {.ID = CInt(CabinaCombo.SelectedValue)}, False, 0)
                completeApp = SetMinToApp(VectorPuntoStart5Min, completeApp, 12 * index2)

                completeApp.appPresoDa = CInt(appPresoDaComboBox.SelectedValue)
                If LockPremium.moduloPlusMacchinari Then
                    completeApp.idAppMacc = newApp.idAppMacc
                End If
                ' The hidden record is tied to the main appointment through lastAppId.
                completeApp.InserisciAppuntamentoHide(lastAppId, True)
                completeApp.Provvisorio = True
                completeApp.ID_Acq = newApp.ID_Acq
                completeApp.ID = RecuparaIdentity("Appuntamento")
                completeApp.ModificaAppuntamento(completeApp.ID, True)
                hiddenApps.Add(completeApp)
                index2 = index2 + 1

                indexVector5MinPS = indexVector5MinPS + 12
            End While

            ' CREO LO STORICO
            'controllo se l'aggiunta è regalata
            If RegalaCheckBox.Checked OrElse tr.Super Then
                ' Gifted or Super treatments only hide the main appointment and create no
                ' purchase.
                newApp.HideApp(True, newApp.ID)
            ElseIf Not (LockPremium.moduloRegali AndAlso idAcqDaValidare > 0) Then

                Dim dtV As DataTable = New AcqTr().ReturnDtDatoClienteOrdinato(appClone.Cliente.ID, True, False, "")
                ' When the client already bought this treatment, the first row of the ordered list
                ' is linked to the new appointment instead of creating a new purchase.
                Dim rowsV As DataRow() = dtV.Select("idTr='" & tr.ID.ToString & "'")

                If rowsV.Length > 0 Then
                    Dim idAcqTrOld As Integer = CInt(rowsV(0).Item("ID"))
                    Dim idAcqOld As Integer = CInt(rowsV(0).Item("ID_Acq"))

                    If idAcqTrOld > 0 Then
                        Dim acqtr As New AcqTr
                        If IsNothing(DtPublic._dtAcqTrPublic) Then
                            DtPublic._dtAcqTrPublic = New AcqTr().ReturnDt("main")
                        End If

                        Dim rows2() As DataRow

                        rows2 = DtPublic._dtAcqTrPublic.Select("ID='" & idAcqTrOld & "'")

                        If rows2.Length > 0 Then
                            acqtr.CaricaDati(rows2(0), True)
                        End If
                        'creo l'app collegato

                        acqtr.AppuntamentoCollegato = New Appuntamento With {.ID = lastAppId}
                        acqtr.edit(acqtr.ID, True)
                        newApp.Provvisorio = False


                        newApp.ID_Acq = idAcqOld
                        newApp.ModificaAppuntamento(newApp.ID, True)
                    End If


                Else
                    Dim descrizione1 As String

                    ' The description uses Param.Day and the start time of this appointment.
                    descrizione1 = tr.Nome & dialog7 & Param.Day.Date & dialog8 & dataNewApp.Hour.ToString("00") & ":" & dataNewApp.Minute.ToString("00") & dialog9

                    ' creo l'acquisto
                    Dim NArrAcq As New Acq(Date.Today.Date, tr.Prezzo, 0, 0, False, appClone.Cliente, "Contanti", descrizione1, PercIVA, 0, False, False, False, "", "", 0, 0)

                    NArrAcq.Provvisorio = True
                    'inserisco la riga acquisto
                    NArrAcq.AddToDb(False)
                    ' The Acquisto row points at the Acq just inserted, through the identity read
                    ' while building it.
                    Dim nacqTr As New Acquisto(tr.ID, Date.Today.Date, New Promo With {.ID = 0}, False, RecuparaIdentity("Acq"), tr.Prezzo, 0)

                    nacqTr.AddToDb(True)
                    newApp.Provvisorio = True
                    ' The Acq identity is read again after the Acquisto insert and stored on the
                    ' appointment.
                    newApp.ID_Acq = RecuparaIdentity("Acq")
                    newApp.ModificaAppuntamento(newApp.ID, True)

                End If
            End If

            ' Hidden records take whatever purchase link the main appointment ended up with and
            ' are saved only when it changed.
            For Each hiddenApp As Appuntamento In hiddenApps
                If hiddenApp.ID_Acq <> newApp.ID_Acq Then
                    hiddenApp.ID_Acq = newApp.ID_Acq
                    hiddenApp.ModificaAppuntamento(hiddenApp.ID, True)
                End If
            Next

            'sposto della durata del trattamento
            dataFineFirstApp = DateAdd(DateInterval.Minute, tr.Durata, dataFineFirstApp)

            i = i + 1
        End While


    End Sub

    ''' <summary>
    ''' Returns True only when the client has amounts to settle and the user answers Yes to the
    ''' prompt. A missing total, nothing to settle, or No all give False.
    ''' </summary>
    Friend Shared Function getInsoluti(_idcl As Integer) As Boolean
        Dim _tot = IncassiHelper.TotaliSaldoCliente(_idcl, Nothing)
        If Not IsNothing(_tot) Then
            If IncassiHelper.CheckDaSaldareInAcconto(_tot) Then
                Dim msgsaldo = IncassiHelper.TotaliSaldoClienteString(_tot)
                ' A line break is added only when the balance text is not empty.
                msgsaldo = If(msgsaldo = String.Empty, String.Empty, msgsaldo & vbCrLf)
                Dim msg = funzioni_pubbliche.MsgBox(My.Resources.planner_60 & vbCrLf & msgsaldo, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If msg = MsgBoxResult.Yes Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function
#End Region


End Class
