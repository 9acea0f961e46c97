' Computes a customer's outstanding balance from their purchases and payments and formats it as
' readable text. getDTVersatoCliente builds a table of top-level purchases whose Versato and Saldo
' include the payments recorded on linked rows. TotaliSaldoCliente walks that table, can skip
' provisional purchases dated after a reference date, and packs three totals plus that date into a
' four-slot array. The string and check overloads either compute that array from a customer id or
' accept one already computed, so one result can serve both calls.
Option Compare Text

Public Class IncassiHelper

    ''' <summary>
    ''' Returns an empty string when TotaliSaldoCliente gives Nothing, which happens for a
    ''' non-positive id, a customer with no purchases, or when every balance is zero.
    ''' </summary>
    Public Shared Function TotaliSaldoClienteString(_idCliente As Integer, Optional ByVal dataRif As Date? = Nothing) As String
        Dim returnstr As String = String.Empty

        Dim arr = TotaliSaldoCliente(_idCliente, dataRif)

        If Not IsNothing(arr) Then

            returnstr = vbCrLf

            ' The "(al: …)" date appears only when a reference date was passed; without one,
            ' provisional purchases are counted whatever their date.
            returnstr &= "▶ Da saldare integralmente " & If(Not dataRif.HasValue, String.Empty, "(al: " & dataRif.Value.Date & ")") & ": " & FormatCurrency(arr(0))

            returnstr = returnstr & vbCrLf
            returnstr = returnstr & "▶ Da saldare in acconto: " & FormatCurrency(arr(1))

            returnstr = returnstr & vbCrLf
            returnstr = returnstr & vbCrLf
            returnstr = returnstr & "▶ Totale prestazioni da saldare: " & FormatCurrency(arr(2))

        End If

        Return returnstr

    End Function

    ''' <summary>
    ''' Expects the array from TotaliSaldoCliente, whose slot 3 carries the reference date used for
    ''' the label.
    ''' </summary>
    Public Shared Function TotaliSaldoClienteString(_arr() As Object) As String

        Dim returnstr As String = String.Empty
        Dim arr = _arr

        ' Reads slot 3 before the Nothing check, guarded by the inline If, so a missing array
        ' never gets indexed.
        Dim dataRif As Date? = If(arr Is Nothing, Nothing, CType(arr(3), Date?))

        If Not IsNothing(arr) Then

            returnstr = vbCrLf

            returnstr &= "▶ Da saldare integralmente " & If(Not dataRif.HasValue, String.Empty, "(al: " & dataRif.Value.Date & ")") & ": " & FormatCurrency(arr(0))

            returnstr = returnstr & vbCrLf
            returnstr = returnstr & "▶ Da saldare in acconto: " & FormatCurrency(arr(1))

            returnstr = returnstr & vbCrLf
            returnstr = returnstr & vbCrLf
            returnstr = returnstr & "▶ Totale prestazioni da saldare: " & FormatCurrency(arr(2))

        End If

        Return returnstr

    End Function

    ''' <summary>
    ''' Computes totals without a reference date, so provisional purchases are all included in the
    ''' check.
    ''' </summary>
    Public Shared Function CheckDaSaldareInAcconto(_idCliente As Integer) As Boolean

        Dim arr = TotaliSaldoCliente(_idCliente)

        If Not IsNothing(arr) Then
            ' True only when some purchase is partly paid, that is slot 1 holds a positive
            ' remaining balance.
            If arr(1) > 0 Then Return True Else Return False
        Else
            Return False
        End If


    End Function

    Public Shared Function CheckDaSaldareInAcconto(_arr() As Object) As Boolean

        Dim arr = _arr

        If Not IsNothing(arr) Then
            If arr(1) > 0 Then Return True Else Return False
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Builds an OR filter with one id_Acq clause per purchase id, doubling single quotes, and
    ''' returns Nothing when the table has no rows.
    ''' </summary>
    Private Shared Function getLightAppDataTable(ByRef dt As DataTable) As DataTable

        Dim str As String = ""

        For Each row As DataRow In dt.Rows

            If str <> "" Then str &= " OR "

            str &= " id_Acq='" & row("id").ToString().Replace("'", "''") & "' "

        Next

        If str <> String.Empty Then
            Dim dt_app As DataTable = New SQLQuery().RestituisciDataTable("select * from Appuntamento where " & str)
            Return dt_app
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Result layout: slot 0 sums totals of unpaid purchases, slot 1 sums remaining balances of
    ''' partly paid ones, slot 2 sums all balances, slot 3 holds dataRif.
    ''' </summary>
    Public Shared Function TotaliSaldoCliente(_idCliente As Integer, Optional ByVal dataRif As Date? = Nothing)

        If _idCliente <= 0 Then Return Nothing

        Dim fin_tot_str As Object = Nothing
        Dim dt = getDTVersatoCliente(_idCliente)

        Dim dt_app As DataTable = getLightAppDataTable(dt)

        If IsNothing(dt_app) Then Return Nothing

        For Each row As DataRow In dt.Rows

            If dataRif.HasValue Then

                ' Uses the first matching appointment's date, falling back to the purchase's own
                ' Data when it has no appointment.
                Dim _appRows As DataRow() = dt_app.Select("ID_Acq='" & row("id") & "'")
                Dim dataRifApp As Date = CDate(If(_appRows.Length > 0, _appRows(0)("Data"), row("Data")))

                ' Only provisional purchases are filtered by date; confirmed ones always count.
                If CBool(row("provvisorio")) AndAlso dataRifApp.Date > dataRif.Value.Date Then Continue For

            End If

            Dim tot As Decimal = Math.Round(row("totale"), 2)
            Dim vers As Decimal = Math.Round(row("versato"), 2)
            Dim saldo As Decimal = Math.Round(row("saldo"), 2)

            ' Settled purchases are skipped and do not allocate the array, so an all-settled
            ' customer yields Nothing.
            If saldo = 0 Then Continue For

            If IsNothing(fin_tot_str) Then
                ReDim fin_tot_str(3)
            End If

            ' Example: total 100 with saldo 100 adds 100 to slots 0 and 2; total 100 with saldo 40
            ' adds 40 to slots 1 and 2.
            fin_tot_str(0) += If(saldo = tot, tot, 0)

            fin_tot_str(1) += If(saldo <> tot, saldo, 0)

            fin_tot_str(2) += saldo

        Next

        If Not fin_tot_str Is Nothing Then
            fin_tot_str(0) = Math.Round(fin_tot_str(0), 2)
            fin_tot_str(1) = Math.Round(fin_tot_str(1), 2)
            fin_tot_str(2) = Math.Round(fin_tot_str(2), 2)
            fin_tot_str(3) = dataRif
        End If

        Return fin_tot_str

    End Function


    Private Shared Function getDTVersatoCliente(_idCliente As Integer) As DataTable

        Dim AddtoFilter As String = ""

        ' For a non-administrator without visFriendPay while the module flag is on, "Prenotazioni"
        ' purchases are excluded and totals are recomputed below.
        If LockPremium.moduloFrienPay AndAlso UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore AndAlso Not UtenteLoggato.visFriendPay Then

            AddtoFilter = " AND Acq.Pagamento <> 'Prenotazioni' "

        End If

        Dim dt As DataTable = New Acq().ReturnDTClienteAcquisti(_idCliente, True, AddtoFilter, False)

        Dim bypassCalc As Boolean = If(LockPremium.moduloFrienPay AndAlso UtenteLoggato.CategoriaAccount <> Utente.TipoDiAccount.Amministratore AndAlso Not UtenteLoggato.visFriendPay, False, True)

        If Not bypassCalc Then
            For Each row As DataRow In dt.Rows

                ' Rows with idAcq are payments linked to a parent purchase, so the parent's id is
                ' used for them.
                Dim idAcq As Integer = If(row("idAcq") <> "", row("idAcq"), row("ID"))
                Dim tot As Decimal = New Acq().returnSaldoFake(idAcq)

                row("Totale") = tot
                row("Saldo") = tot - row("Versato")

            Next
        End If

        ' Only top-level rows go into the clone; linked payment rows stay in dt so they can be
        ' summed onto their parent.
        Dim _dt2 = dt.Select("idAcq IS NULL or idAcq=''")

        Dim dt2 As DataTable = dt.Clone

        dt2.Columns.Add("hide", GetType(Boolean))
        dt2.Columns.Add("idPromo", GetType(String))
        dt2.Columns.Add("dad", GetType(Boolean))
        dt2.Columns.Add("idApp")
        dt2.Columns.Add("Trattamento")
        dt2.Columns.Add("DataApp", GetType(Date))
        dt2.Columns.Add("versatoBkp", GetType(Decimal))

        For Each row As DataRow In _dt2
            dt2.ImportRow(row)
        Next


        If Not bypassCalc Then
            For Each row As DataRow In dt2.Rows

                ' Zero-total purchases are hidden; others get Versato rebuilt from their own row
                ' plus linked rows, skipping "Prenotazioni", and Saldo set to Totale minus that
                ' sum.
                If row("Totale") = 0 Then
                    row("hide") = True
                    row("dad") = False
                Else

                    Dim vers As Decimal = 0
                    Dim saldo As Decimal = row("Totale")

                    For Each row_ As DataRow In dt.Rows

                        If row_("Pagamento") = "Prenotazioni" Then
                            Continue For
                        End If

                        If row("ID").ToString = row_("idAcq") Or row("ID") = row_("ID") Then

                            vers += row_("Versato")
                            saldo -= row_("Versato")

                        End If

                    Next

                    row("Versato") = vers
                    row("versatoBkp") = vers

                    row("Saldo") = saldo

                    row("hide") = False
                    row("dad") = False
                    row("idPromo") = ""

                End If

            Next
        Else
            ' Adds linked payments onto the parent's existing figures: Versato 20 and Saldo 80
            ' with one linked payment of 30 become Versato 50 and Saldo 50.
            For Each row As DataRow In dt2.Rows

                Dim _rows = dt.Select("idAcq='" & row("ID").ToString & "'")

                For Each row_ As DataRow In _rows
                    row("Versato") += row_("Versato")
                    row("Saldo") -= row_("Versato")
                Next

                row("versatoBkp") = row("Versato")
                row("hide") = False
                row("dad") = False
                row("idPromo") = ""

            Next
        End If

        Return dt2

    End Function


End Class
