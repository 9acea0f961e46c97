' Lets the user choose which treatments, alone or inside a promo, are the default fiche elements
' kept in the fiches_default table. Load builds and binds a grid holding plain treatments and the
' treatments found in non-deleted promos, sorted by name, and formattadgv then adds the unbound
' Check and qta columns. Shown runs after that binding and ticks the rows that match stored
' defaults. Saving replaces the whole table with the ticked rows. Option Compare Text makes string
' comparisons such as the empty-qta test ignore case.
Option Compare Text
Public Class elementi_pred_fiches
    Dim sqlengine As New SQLQuery
    Private Sub addFiches_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable = New Trattamento With {.Centro = CentroUtente}.RestituisciDataTableTrattamenti
        Dim dtPromo As DataTable = dtElementiPromo()
        Dim dtCombinaz As DataTable = dtPromo.Clone
        Dim riga As DataRow
        For Each row As DataRow In dt.Rows
            riga = row
            ' Plain treatments get idpromo 0 and leave Prezzo empty, so each one is told apart
            ' from the same treatment inside a promo.
            dtCombinaz.Rows.Add(riga("ID"), riga("Nome"), 0)
        Next
        Dim dtUnion As DataTable = dtCombinaz.Copy
        For Each row As DataRow In dtPromo.Rows
            riga = row
            dtUnion.ImportRow(row)
        Next
        'Riordino il datatable in base alla col trattamento
        Dim dtUnionOrdinato As DataTable = dtUnion.Clone
        ' An empty filter with the sort string returns every row ordered by Trattamento, and
        ' importing the rows into the clone keeps that order for the grid.
        Dim righeordinate() As DataRow = dtUnion.Select("", "Trattamento ASC")
        For Each r As DataRow In righeordinate
            dtUnionOrdinato.ImportRow(r)
        Next

        DataGridView1.DataSource = dtUnionOrdinato
        formattadgv()

    End Sub

    Sub ImpostaTuttiUno() Handles MyBase.Shown
        For Each element As DataGridViewRow In DataGridView1.Rows
            If element.Cells("qta").FormattedValue = "" Then
                element.Cells("qta").Value = 1
            End If
        Next

        ' A stored default matches a grid row only when both the treatment ID and the promo ID
        ' agree, so ticking a treatment alone does not tick it inside a promo.
        Dim dt As DataTable = loadDefault()
        For Each row As DataRow In dt.Rows
            For Each riga As DataGridViewRow In DataGridView1.Rows
                If row("idtr") = riga.Cells("ID").Value Then
                    If row("idpr") = riga.Cells("idpromo").Value Then
                        riga.Cells("Check").Value = True
                        ' Exit For leaves the inner loop at the first matching grid row for this
                        ' default.
                        Exit For
                    End If
                End If
            Next
        Next

        ' The edit is committed so the ticks set in code show up in the grid before any selection
        ' is cleared.
        DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
        DataGridView1.Refresh()
        DataGridView1.RefreshEdit()
        DataGridView1.ClearSelection()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Sub formattadgv()
        Dim valQta As String = My.Resources.AddPromo_05
        Dim valTr As String = My.Resources.AddPromo_06
        Dim valNum As String = My.Resources.AddPromo_07

        With DataGridView1

            ' Check and qta are unbound columns added after binding, so their values live only in
            ' the grid.
            Dim cl As New DataGridViewCheckBoxColumn

            cl.Name = "Check"
            cl.FillWeight = 25
            cl.DisplayIndex = 0
            cl.HeaderText = ""


            Dim cl2 As New DataGridViewTextBoxColumn

            cl2.Name = "qta"
            cl2.FillWeight = 35
            cl2.DisplayIndex = 1
            cl2.HeaderText = valQta
            cl2.ReadOnly = False

            .Columns("Trattamento").HeaderText = valTr
            .Columns("ID").Visible = False
            .Columns("idpromo").Visible = False
            .Columns("Prezzo").Visible = False
            .Columns.Add(cl)
            .Columns.Add(cl2)

            .Columns("qta").Visible = False
        End With


        ' Every bound column becomes read-only, which leaves only the checkbox and the hidden qta
        ' column editable.
        For Each c As DataGridViewColumn In DataGridView1.Columns
            If c.Name <> "Check" And c.Name <> "qta" Then c.ReadOnly = True
        Next

        For Each row As DataGridViewRow In DataGridView1.Rows
            row.Cells("qta").Value = 1
        Next
    End Sub

    Friend Function dtElementiPromo() As DataTable
        Dim dt As DataTable = New DataTable

        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Trattamento", GetType(String))
        dt.Columns.Add("idpromo", GetType(Integer))
        dt.Columns.Add("Prezzo", GetType(Decimal))

        ' The promo and treatment tables are loaded into shared fields only while they are
        ' Nothing, then reused on later calls.
        If IsNothing(_DtPromoPublic) Then _DtPromoPublic = New Promo With {.Centro = CentroUtente}.VisualizzaPromoInDS("main").Tables(0)
        Dim dtPromOggetti As DataTable = New Promo().DTPromoOgg
        For Each row As DataRow In _DtPromoPublic.Select("DEL='False'")
            For Each rowOgg As DataRow In dtPromOggetti.Select("ID_Promo='" & row("ID") & "'")
                ' Objects flagged as products are skipped, so only treatments become rows.
                If rowOgg("Prodotto") = True Then
                Else
                    If IsNothing(_DtTrattPublic) Then _DtTrattPublic = New Trattamento With {.Centro = CentroUtente}.ReturnDTAll("main")
                    Dim dt_tr() As DataRow = _DtTrattPublic.Select("ID='" & rowOgg("ID_Oggetto") & "'")
                    If dt_tr.Length > 0 Then
                        ' The row shows the treatment name with the promo name in brackets, and
                        ' the promo price is raised by PercIVA and rounded to two decimals, for
                        ' example 10 with PercIVA 22 gives 12.2.
                        dt.Rows.Add(dt_tr(0)("ID"), dt_tr(0)("Nome") & " (" & row("Nome") & ")", row("ID"), Math.Round(row("Prezzo") * (1 + (PercIVA / 100)), 2))
                    End If
                End If
            Next
        Next

        dtElementiPromo = dt
    End Function

    Private Sub inserisciDefault(ByVal idTr As Integer, ByVal idPr As Integer)
        ' Each command is built on its own new connection from Conn.ConnectionString, and the IDs
        ' are passed as parameters.
        Dim comando As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand("insert into fiches_default(idTr,idPr) values(@tr,@pr)", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        comando.Parameters.AddWithValue("@tr", idTr)
        comando.Parameters.AddWithValue("@pr", idPr)
        sqlengine.EseguiNonQuery(comando)
    End Sub

    Private Sub deleteDefault()
        Dim comando As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand("delete from fiches_default", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        sqlengine.EseguiNonQuery(comando)
    End Sub

    Friend Function loadDefault() As DataTable
        Dim comando As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand("select * from fiches_default", New SqlServerCe.SqlCeConnection(Conn.ConnectionString))
        loadDefault = sqlengine.RestituisciDataTable(comando)
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Saving deletes every stored default before inserting the ticked rows; an error goes
            ' to Stack.CatchError and leaves the form open, with whatever rows were inserted
            ' before it.
            deleteDefault()
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.Cells("Check").Value Then 'se è checkato
                    inserisciDefault(row.Cells("ID").Value, row.Cells("idpromo").Value)
                End If
            Next
            Me.Close()
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
