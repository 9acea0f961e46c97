''' <summary>
''' Tables shared by the whole program. Each one is loaded by its first reader while it is Nothing
''' (If IsNothing(X) Then X = loader) and set back to Nothing by whoever changes its rows or the
''' centre, so the next reader loads it again.
''' </summary>
Module dtPublic
    ''' <summary>New Cliente With {.Centro = CentroUtente}.RestituisciDTconEliminati("main")</summary>
    Public _dtClientiPublic As DataTable
    ''' <summary>New Acq().ReturnDTTot("")</summary>
    Public _DtAcqPublic As DataTable
    ''' <summary>New Appuntamento().AppuntamentiDT(""); the reminder worker of Home loads only
    ''' today's appointments that are not cancelled.</summary>
    Public _dtAppPublic As DataTable
    ''' <summary>New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")</summary>
    Public _DtTrattPublic As DataTable
    ''' <summary>New Utente With {.CodiceCentro = UtenteLoggato.CodiceCentro}.RestituisciDTOperatriciAncheEliminate</summary>
    Public _dtOpPublic As DataTable
    ''' <summary>New Promo With {.Centro = CentroUtente}.VisualizzaPromoInDS("main").Tables(0)</summary>
    Public _DtPromoPublic As DataTable
    ''' <summary>New Acquisto().ReturnDTTot("main")</summary>
    Public _DtAcquistiPublic As DataTable
    ''' <summary>New AcqTr().ReturnDt("main")</summary>
    Public _dtAcqTrPublic As DataTable
    ''' <summary>New Prodotto With {.Centro = CentroUtente}.RestituisciDataSetAll.Tables(0)</summary>
    Public _DtProdPublic As DataTable
    ''' <summary>New CategoriaTrattamento().DT("")</summary>
    Public _dtCategoriePublic As DataTable
    ''' <summary>New Ferie().returndt("main")</summary>
    Public dtFeriePublic As DataTable
    ''' <summary>New Cabina().ReturnDT</summary>
    Public _dtCabinePublic As DataTable
    ''' <summary>New Turni().returndt("main")</summary>
    Public dtTurniPublic As DataTable
    ''' <summary>New Cabina().ReturnDTall</summary>
    Public _dtCabineAllPublic As DataTable
    ''' <summary>New animale().returndt("")</summary>
    Public _dtAnimaliPublic As DataTable
    ''' <summary>New Macchinario().ReturnDT</summary>
    Public _dtMacchinariPublic As DataTable
    ''' <summary>The planner's highlighted cells (PopupMenuFirstColumn.getHighlightedCells).</summary>
    Public _dtHighlightedCellsPublic As DataTable

    ''' <summary>The operator who took the last appointment, proposed for the next one.</summary>
    Public lastOpLogApp As Integer
    ''' <summary>Whether the client app is enabled for this VAT number (web service).</summary>
    Public appEnabled As Boolean

    Private _idCassa, _idBanca As Integer
    ''' <summary>
    ''' IDs of the cash and bank accounts of the user's centre in PianoDeiConti. They are looked up
    ''' when first read and again after a change of centre.
    ''' </summary>
    Public Property _idCassaPublic As Integer
        Get
            If _idCassa = 0 Then _idCassa = New Movimento().ReturnIDCassaBanca("Cassa")
            Return _idCassa
        End Get
        Set(value As Integer)
            _idCassa = value
        End Set
    End Property
    Public Property _idBancaPublic As Integer
        Get
            If _idBanca = 0 Then _idBanca = New Movimento().ReturnIDCassaBanca("Banca")
            Return _idBanca
        End Get
        Set(value As Integer)
            _idBanca = value
        End Set
    End Property
End Module
