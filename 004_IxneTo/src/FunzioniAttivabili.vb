''' <summary>
''' Lists optional features as rows of a grid and shows a longer explanation for whichever row the
''' user picks. Load fills the grid in a fixed order, then SetTT gives every cell of each row a
''' tooltip taken from _testofunzione by row index, so index order is what links a row to its text.
''' Clicking a cell puts the same text into FunzLabel and copies the row's short title into the
''' Assistenza form's MotivoText. Moving this form drags Assistenza along beside it, and Button1
''' closes Assistenza.
''' </summary>
Public Class FunzioniAttivabili
    ''' <summary>
    ''' Keeps Assistenza docked to the left: its X becomes this form's X minus Assistenza's width
    ''' and Y is shared, so its right edge meets this form's left edge; for example, this form at
    ''' (800, 120) with Assistenza 300 wide puts Assistenza at (500, 120). Nothing moves unless
    ''' Assistenza is reported open.
    ''' </summary>
    Private Sub FunzioniAttivabili_LocationChanged(sender As Object, e As EventArgs) Handles MyBase.LocationChanged
        If VerificaFormAperto("Assistenza") = True Then Assistenza.Location = New Point(Location.X - Assistenza.Size.Width, Location.Y)
    End Sub
    ''' <summary>
    ''' Runs on Load. Rows are added in a fixed order because their indices 0 to 16 are the keys
    ''' used by the Select Case blocks in DataGridView1_CellClick and _testofunzione; inserting or
    ''' reordering a row here shifts every description after it unless both blocks change too.
    ''' </summary>
    Private Sub FillDGV() Handles MyBase.Load

        DataGridView1.Rows.Add("Ottimizzazione delle stanze del centro e della gestione del personale")
        DataGridView1.Rows.Add("Andamento statistico degli incassi, con analisi di redditività e progressione temporale presuntiva. Il modulo contiene anche una analisi storica degli incassi articolati per operatrici per capire quanto rende il singolo collaboratore del centro. ")
        DataGridView1.Rows.Add("Analisi storica e statistica delle giacenze di magazzino e tools di gestione automatica ordini quando la giacenza di magazzino scende al di sotto della scorta di sicurezza.")
        DataGridView1.Rows.Add("Analisi di gradimento dei macchinari del centro e delle operatrici: per valutare il personale ed ottenerne il massimo, mediante valutazione con le 5 stellette da farsi su un tablet da parte della clientela.")
        DataGridView1.Rows.Add("Gestione IxneTo su chiavetta USB con criptatura dei dati. Consente di avere il software su una normale USB senza installarlo sul computer e con strutture dati non leggibili senza la password detenuta dal titolare del centro, in modo da avere il massimo della riservatezza delle informazioni.")
        DataGridView1.Rows.Add("Gestione IxneTo via cloud con fruibilità dei dati su più sedi o ovunque voi siate.")
        DataGridView1.Rows.Add("Gestione automatica e digitalizzazione della reportistica fiscale attiva: fatture o scontrini fiscali.")
        DataGridView1.Rows.Add("Digitalizzazione delle fatture passive per una rapida ricerca delle stesse (così da avere una copia velocemente estraibile in formato digitale dopo la consegna al commercialista).")
        DataGridView1.Rows.Add("Gestione automatica di SMS e Email marketing (es. ai compleanni e appuntamenti particolari).")
        DataGridView1.Rows.Add("Appuntamenti prenotabili da internet e su smartphone.")
        DataGridView1.Rows.Add("Gestione sicurezza dei dati (backup) in un dispositivo estraibile es. USB.")
        DataGridView1.Rows.Add("Gestione sicurezza dei dati (backup) con salvataggio in cloud.")
        DataGridView1.Rows.Add("Funzione di gestione del sito web del centro, direttamente dal programma IxneTo. In particolare per l'aggiornamento periodico di promozioni in corso e di prezzi/ trattamenti.")
        DataGridView1.Rows.Add("Gestione aggiornamenti su promozioni e trattamenti offerti al pubblico mediante monitor esposto in sala attesa.")
        DataGridView1.Rows.Add("Modulo di analisi di redditività di una campagna sconti con coupon (es. groupalia, groupon ecc) e di ottimizzazione dei risultati.")
        DataGridView1.Rows.Add("Modulo di recupero clienti dormienti.")
        ' Index 16, the catch-all entry, has no case in either Select Case, so its label text and
        ' tooltip stay empty.
        DataGridView1.Rows.Add("Altra funzione diversa dalle precedenti")
        ' Must come after all rows exist, since SetTT only walks the rows already in the grid.
        SetTT()
        ' Drops any selection the grid set while filling, so no feature looks chosen before the
        ' user clicks one.
        DataGridView1.ClearSelection()

    End Sub

    ''' <summary>
    ''' Shows the long description of the clicked row in FunzLabel and passes the row's short title
    ''' to Assistenza. The text here duplicates _testofunzione case by case, so any edit must be
    ''' made in both places to keep label and tooltip in step.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim i As Integer = e.RowIndex
        Dim ss As String = ""
        ' A header click gives RowIndex -1, and row 16 has no case; both leave ss empty, which
        ' clears FunzLabel.
        Select Case i
            Case 0
                ss = "E' una funzione che consente di gestire in fase di prenotazione degli appuntamenti anche gli spazi del centro e l'allocazione del personale. Sempre più spesso infatti i clienti richiedono le operatrici con le quali si sono trovati meglio ed è necessaria quindi una programmazione addizionale"
            Case 1
                ss = "E' una funzione che serve per analizzare anche mediante grafici la redditività storica del centro e per estrapolare la possibile crescita futura. Analizzare la redditività stagionale e destagionalizzata consente di avere un outlook istantaneo dell'andamento economico del centro o dei signoli centri del gruppo."
            Case 2
                ss = "E' uno strumento che consente anche mediante grafici di analizzare l'andamento ciclico del magazzino e di valutarne le criticità. Consente anche di gestire gli ordini automatici nel caso nel magazzino raggiungano la scorta minima"
            Case 3
                ss = "E' una funzione fondamentale per i centri moderni che hanno molti operatori. Non è più sufficiente chiedere al cliente <<Come si è trovato?>> Ci vuole di più per capire quali operatrici sono all'altezza del suo centro. Tramite un tablet in reception i clienti potranno indicare il gradimento delle operatrici. Tutto nella massima riservatezza e discrezione consentendo al titolare di premiare il merito"
            Case 4
                ss = "Consente di avere il software su una normale USB senza installarlo sul computer e con strutture dati non leggibili senza la password detenuta dal titolare del centro, in modo da avere il massimo della riservatezza delle informazioni. E' una funzione che consente al software di lanciarsi da chiavetta, nella massima sicurezza dei dati i quali saranno leggibili SOLO E SOLTANTO da colui che ha le password di accesso."
            Case 5
                ss = "Consente di avere l'accesso ai dati del software ovunque ma soprattutto che i centri del vostro gruppo possano accedere alla stessa piattaforma consentedo al titolare la visione unificata dell'andamento economico e non solo dei centri di proprietà."
            Case 6
                ss = "Fatture o scontrini fiscali. Consente la gestione digitale di fatture attive e scontrini fiscali tramite le stampanti fiscali."
            Case 7
                ss = "Consente di conservare in formato digitale tutte le fatture passive in modo da poterle catalogare e ricercare velocemente e ricostruire tutta la situazione di ogni singola fornitura."
            Case 8
                ss = "Sono funzioni che consentono l'invio massivo ai clienti che ne abbiano dato il consenso di SMS e email promozionali."
            Case 9
                ss = "Consente di fare prenotare direttamente sul sito del centro gli appuntamenti."
            Case 10
                ss = "Consente di mettere in sicurezza da virus tutti i dati del programma IxneTo su dispositivi rimuovibili come gli USB."
            Case 11
                ss = "Consente di mettere in sicurezza da virus tutti i dati del programma IxneTo su computer remoti raggiungibili via internet e gestiti dalla PRINORO SOFTWARE. E' un sistema facile e sicuro: basta un click."
            Case 12
                ss = "Consente l'aggiornamento del sito web del centro con le promozioni impostate in IxneTo con un semplice click."
            ' Row 13 maps to an empty string here and in _testofunzione, so selecting it clears
            ' FunzLabel and its cells get an empty tooltip.
            Case 13
                ss = ""
            Case 14
                ss = "Il modulo non solo consente di analizzare la redditività dell'investimento in scontistica coupon, ma consente di ottimizzare il ritorno sull'investimento analizzando la clientela acquisita e proponendo soluzioni di fidelizzazione a lungo termine."
            Case 15
                ss = "Il modulo consente di gestire piani personalizzati da offrire ai clienti non più attivi da tempo."
        End Select
        ' Set before the index guard below, so FunzLabel reflects the last click, header clicks
        ' included.
        FunzLabel.Text = ss
        ' The guard skips header clicks, whose row or column index is -1 and would fail as a grid
        ' index; for a real cell its Value, the title string added in FillDGV, becomes
        ' Assistenza's MotivoText.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then Assistenza.MotivoText.Text = CStr(DataGridView1(e.ColumnIndex, e.RowIndex).Value)
    End Sub
    ''' <summary>
    ''' Maps a row index to the same long description shown by DataGridView1_CellClick; 13, or any
    ''' index outside 0 to 15, returns an empty string rather than failing.
    ''' </summary>
    Private Function _testofunzione(value As Integer) As String
        Dim ss As String = ""
        Select Case value
            Case 0
                ss = "E' una funzione che consente di gestire in fase di prenotazione degli appuntamenti anche gli spazi del centro e l'allocazione del personale. Sempre più spesso infatti i clienti richiedono le operatrici con le quali si sono trovati meglio ed è necessaria quindi una programmazione addizionale"
            Case 1
                ss = "E' una funzione che serve per analizzare anche mediante grafici la redditività storica del centro e per estrapolare la possibile crescita futura. Analizzare la redditività stagionale e destagionalizzata consente di avere un outlook istantaneo dell'andamento economico del centro o dei signoli centri del gruppo."
            Case 2
                ss = "E' uno strumento che consente anche mediante grafici di analizzare l'andamento ciclico del magazzino e di valutarne le criticità. Consente anche di gestire gli ordini automatici nel caso nel magazzino raggiungano la scorta minima"
            Case 3
                ss = "E' una funzione fondamentale per i centri moderni che hanno molti operatori. Non è più sufficiente chiedere al cliente <<Come si è trovato?>> Ci vuole di più per capire quali operatrici sono all'altezza del suo centro. Tramite un tablet in reception i clienti potranno indicare il gradimento delle operatrici. Tutto nella massima riservatezza e discrezione consentendo al titolare di premiare il merito"
            Case 4
                ss = "Consente di avere il software su una normale USB senza installarlo sul computer e con strutture dati non leggibili senza la password detenuta dal titolare del centro, in modo da avere il massimo della riservatezza delle informazioni. E' una funzione che consente al software di lanciarsi da chiavetta, nella massima sicurezza dei dati i quali saranno leggibili SOLO E SOLTANTO da colui che ha le password di accesso."
            Case 5
                ss = "Consente di avere l'accesso ai dati del software ovunque ma soprattutto che i centri del vostro gruppo possano accedere alla stessa piattaforma consentedo al titolare la visione unificata dell'andamento economico e non solo dei centri di proprietà."
            Case 6
                ss = "Fatture o scontrini fiscali. Consente la gestione digitale di fatture attive e scontrini fiscali tramite le stampanti fiscali."
            Case 7
                ss = "Consente di conservare in formato digitale tutte le fatture passive in modo da poterle catalogare e ricercare velocemente e ricostruire tutta la situazione di ogni singola fornitura."
            Case 8
                ss = "Sono funzioni che consentono l'invio massivo ai clienti che ne abbiano dato il consenso di SMS e email promozionali."
            Case 9
                ss = "Consente di fare prenotare direttamente sul sito del centro gli appuntamenti."
            Case 10
                ss = "Consente di mettere in sicurezza da virus tutti i dati del programma IxneTo su dispositivi rimuovibili come gli USB."
            Case 11
                ss = "Consente di mettere in sicurezza da virus tutti i dati del programma IxneTo su computer remoti raggiungibili via internet e gestiti dalla PRINORO SOFTWARE. E' un sistema facile e sicuro: basta un click."
            Case 12
                ss = "Consente l'aggiornamento del sito web del centro con le promozioni impostate in IxneTo con un semplice click."
            Case 13
                ss = ""
            Case 14
                ss = "Il modulo non solo consente di analizzare la redditività dell'investimento in scontistica coupon, ma consente di ottimizzare il ritorno sull'investimento analizzando la clientela acquisita e proponendo soluzioni di fidelizzazione a lungo termine."
            Case 15
                ss = "Il modulo consente di gestire piani personalizzati da offrire ai clienti non più attivi da tempo."
        End Select
        Return ss
    End Function
    ''' <summary>
    ''' Sets each cell's tooltip from its row's index, so hovering anywhere on a row shows the text
    ''' the label would show after clicking it; rows 13 and 16 get empty tooltips.
    ''' </summary>
    Private Sub SetTT()
        For Each r As DataGridViewRow In DataGridView1.Rows
            For Each cell As DataGridViewCell In r.Cells
                ' r.Index is the row's position in the grid, which matches the order rows were
                ' added in FillDGV.
                cell.ToolTipText = _testofunzione(r.Index)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Closes only Assistenza, and only when it is reported open; this form stays open.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If VerificaFormAperto("Assistenza") = True Then Assistenza.Close()
    End Sub


End Class
