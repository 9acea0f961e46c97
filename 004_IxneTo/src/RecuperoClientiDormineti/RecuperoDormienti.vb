' Finds non-deleted clients to win back, and returns each result as a new table with the client
' table's columns. The client, appointment and purchase tables are shared fields that are loaded
' on first need and then reused by all three functions, which never reload them. The two
' inactivity checks take each client's most recent appointment date, or most recent purchase date
' when LockPremium.moduloArriviDiretti is True. They keep clients with no such record, or whose
' last one is at least the given number of whole months or years old. The spending check instead
' compares gross purchase totals for the current and previous calendar year.
Option Compare Text

Namespace RecuperoClientiDormineti
Module RecuperoDormienti
    ''' <summary>
    ''' Returns clients inactive for at least numeroMesi whole months. A client with no matching
    ''' appointment or purchase is always included, whatever numeroMesi is.
    ''' </summary>
    Public Function chiNonPrenotaDaSeiMesi(ByVal numeroMesi As Integer) As DataTable
        If IsNothing(_dtClientiPublic) Then
            _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        End If
        ' Clone copies only the columns, so the result starts empty. Matching rows are copied in
        ' with ImportRow, which leaves the shared table untouched.
        Dim filteredDT As DataTable = dtPublic._dtClientiPublic.Clone

        For Each rCliente As DataRow In _dtClientiPublic.Rows
            ' The client table is loaded with deleted rows included, so rows with DEL set are
            ' skipped here.
            If rCliente("DEL") = True Then
                'Do Nothing
            Else
                ' This flag picks the date source: appointments when False, purchases when True.
                If LockPremium.moduloArriviDiretti = False Then
                    If IsNothing(_dtAppPublic) Then
                        _dtAppPublic = New Appuntamento().AppuntamentiDT("")
                    End If
                    Dim appuntamenti As DataRow()
                    appuntamenti = _dtAppPublic.Select("Cliente='" & rCliente("ID") & "'")
                    Dim maxAppData As Object = Nothing
                    ' Keeps the latest Data value using a late-bound comparison, and the first row
                    ' seeds the maximum.
                    For Each rApp As DataRow In appuntamenti
                        If IsNothing(maxAppData) Then
                            maxAppData = rApp("Data")
                        Else
                            If maxAppData < rApp("Data") Then
                                maxAppData = rApp("Data")
                            End If
                        End If
                    Next
                    If IsNothing(maxAppData) Then
                        filteredDT.ImportRow(rCliente)
                    Else
                        Dim diff As Long
                        ' Counts whole months elapsed. A last visit on 31 January checked on 1 March
                        ' gives 1.
                        diff = DateDiff(DateInterval.Month, maxAppData.Date, Today.Date)
                        ' DateDiff counts month boundaries crossed, so one is taken off when the
                        ' last date plus diff months falls after today. For a last visit on 15
                        ' January checked on 10 March, DateDiff gives 2, and 15 March is after 10
                        ' March, so diff becomes 1.
                        If DateAdd(DateInterval.Month, diff, maxAppData.Date) > Today.Date Then diff -= 1
                        If diff >= numeroMesi Then
                            filteredDT.ImportRow(rCliente)
                        End If
                    End If
                Else
                    If IsNothing(_DtAcqPublic) Then
                        _DtAcqPublic = New Acq().ReturnDTTot("")
                    End If
                    Dim acquisti As DataRow()
                    ' Only this client's purchases that meet the Provvisorio and idAcq conditions
                    ' count toward the latest date.
                    acquisti = _DtAcqPublic.Select("ID_Cliente='" & rCliente("ID") & "' AND Provvisorio='False' AND idAcq=''")
                    Dim maxAcqData As Object = Nothing
                    For Each rAcq As DataRow In acquisti
                        If IsNothing(maxAcqData) Then
                            maxAcqData = rAcq("Data")
                        Else
                            If maxAcqData < rAcq("Data") Then
                                maxAcqData = rAcq("Data")
                            End If
                        End If
                    Next
                    If IsNothing(maxAcqData) Then
                        filteredDT.ImportRow(rCliente)
                    Else
                        Dim diff As Long
                        ' Uses the same whole-month count as the appointment branch, applied to
                        ' the latest purchase date.
                        diff = DateDiff(DateInterval.Month, maxAcqData.Date, Today.Date)
                        If DateAdd(DateInterval.Month, diff, maxAcqData.Date) > Today.Date Then diff -= 1
                        If diff >= numeroMesi Then
                            filteredDT.ImportRow(rCliente)
                        End If
                    End If
                End If

            End If
        Next
        Return filteredDT
    End Function
    ''' <summary>
    ''' Uses the same selection as chiNonPrenotaDaSeiMesi, but counts whole years against
    ''' numeroAnni. Clients with no record are always included.
    ''' </summary>
    Public Function chiNonPrenotaDaUnAnno(ByVal numeroAnni As Integer) As DataTable
        If IsNothing(_dtClientiPublic) Then
            _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        End If
        Dim filteredDT As DataTable = dtPublic._dtClientiPublic.Clone

        For Each rCliente As DataRow In _dtClientiPublic.Rows
            If rCliente("DEL") = True Then
                'Do Nothing
            Else
                If LockPremium.moduloArriviDiretti = False Then
                    If IsNothing(_dtAppPublic) Then
                        _dtAppPublic = New Appuntamento().AppuntamentiDT("")
                    End If
                    Dim appuntamenti As DataRow()
                    appuntamenti = _dtAppPublic.Select("Cliente='" & rCliente("ID") & "'")
                    Dim maxAppData As Object = Nothing
                    For Each rApp As DataRow In appuntamenti
                        If IsNothing(maxAppData) Then
                            maxAppData = rApp("Data")
                        Else
                            If maxAppData < rApp("Data") Then
                                maxAppData = rApp("Data")
                            End If
                        End If
                    Next
                    If IsNothing(maxAppData) Then
                        filteredDT.ImportRow(rCliente)
                    Else
                        Dim diff As Integer
                        ' Counts whole years elapsed up to tomorrow. A visit on 30 June checked on 29
                        ' June of the next year gives 1.
                        diff = DateDiff(DateInterval.Year, maxAppData.Date, DateAdd(DateInterval.Day, 1, Today.Date))
                        ' Because the check is measured against tomorrow, a year counts as
                        ' complete on the day before the anniversary. For a visit on 10 May
                        ' checked on 8 May of the next year, tomorrow is 9 May and DateDiff gives
                        ' 1. Since 10 May is after 9 May, diff drops to 0 and the client is kept
                        ' only if numeroAnni is 0 or less.
                        If DateAdd(DateInterval.Year, diff, maxAppData.Date) > DateAdd(DateInterval.Day, 1, Today.Date) Then diff -= 1
                        If diff >= numeroAnni Then
                            filteredDT.ImportRow(rCliente)
                        End If
                    End If
                Else
                    If IsNothing(_DtAcqPublic) Then
                        _DtAcqPublic = New Acq().ReturnDTTot("")
                    End If
                    Dim acquisti As DataRow()
                    acquisti = _DtAcqPublic.Select("ID_Cliente='" & rCliente("ID") & "' AND Provvisorio='False' AND idAcq=''")
                    Dim maxAcqData As Object = Nothing
                    For Each rAcq As DataRow In acquisti
                        If IsNothing(maxAcqData) Then
                            maxAcqData = rAcq("Data")
                        Else
                            If maxAcqData < rAcq("Data") Then
                                maxAcqData = rAcq("Data")
                            End If
                        End If
                    Next
                    If IsNothing(maxAcqData) Then
                        filteredDT.ImportRow(rCliente)
                    Else
                        Dim diff As Integer
                        ' Uses the same year count as the appointment branch, applied to the
                        ' latest purchase date.
                        diff = DateDiff(DateInterval.Year, maxAcqData.Date, DateAdd(DateInterval.Day, 1, Today.Date))
                        If DateAdd(DateInterval.Year, diff, maxAcqData.Date) > DateAdd(DateInterval.Day, 1, Today.Date) Then diff -= 1
                        If diff >= numeroAnni Then
                            filteredDT.ImportRow(rCliente)
                        End If
                    End If
                End If

            End If
        Next
        Return filteredDT
    End Function
    ''' <summary>
    ''' Returns clients whose gross spending last calendar year exceeded valPrecedente while this
    ''' year's is at most valCorrente. Unlike the other two functions, it ignores the
    ''' moduloArriviDiretti flag and always reads purchases.
    ''' </summary>
    Public Function ChiHaSpesoPoco(ByVal valCorrente As Decimal, ByVal valPrecedente As Decimal) As DataTable
        If IsNothing(_dtClientiPublic) Then
            _dtClientiPublic = New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")
        End If
        Dim filteredDT As DataTable = dtPublic._dtClientiPublic.Clone

        For Each rCliente As DataRow In _dtClientiPublic.Rows
            If rCliente("DEL") = True Then
                'Do Nothing
            Else
                    If IsNothing(_DtAcqPublic) Then
                        _DtAcqPublic = New Acq().ReturnDTTot("")
                    End If
                    Dim acquisti As DataRow()
                    ' Uses the same purchase filter as the inactivity checks.
                    acquisti = _DtAcqPublic.Select("ID_Cliente='" & rCliente("ID") & "' AND Provvisorio='False' AND idAcq=''")
                Dim sumCorrente As Decimal = 0
                Dim sumPrecedente As Decimal = 0
                    For Each rAcq As DataRow In acquisti
                    ' Only purchases dated in this or the previous calendar year are summed, and
                    ' older ones are ignored. Each purchase adds Totale grossed up by its IVA
                    ' percentage, so Totale 100 with IVA 22 adds 122.
                    If CDate(rAcq("Data")).Year = Today.Year Then
                        sumCorrente = sumCorrente + (rAcq("Totale") * (1 + (rAcq("IVA") / 100)))
                    ElseIf CDate(rAcq("Data")).Year = Today.Year - 1 Then
                        sumPrecedente = sumPrecedente + (rAcq("Totale") * (1 + (rAcq("IVA") / 100)))
                    End If
                    Next
                    ' A client with no purchases has both sums at zero, so it is included only if
                    ' valPrecedente is negative. For example, last year 500 and this year 50, with
                    ' valPrecedente 300 and valCorrente 100, gives a match.
                    If sumPrecedente > valPrecedente And sumCorrente <= valCorrente Then
                        filteredDT.ImportRow(rCliente)
                    End If
            End If
        Next
        Return filteredDT
    End Function
End Module
End Namespace
