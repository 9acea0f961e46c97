' Lets the user choose the order and percentage width of the sales grid's columns, and saves them
' as one setting string. On load, the stored string of alternating column names and widths is
' parsed into DataGridView1. Header text comes from dtColonne, and default widths are applied when
' the first row has none. Double-clicking a width edits it and moves the difference onto a
' neighbouring row, and the two buttons swap adjacent rows. Saving requires the widths to total
' 100, then writes the string back and asks the parent GiacenzaCliente form to reapply it.
Option Compare Text
Public Class impGestVenduto
    ''' <summary>
    ''' Late-bound parent form; when set it must be a GiacenzaCliente, because saving casts it with
    ''' DirectCast.
    ''' </summary>
    Friend formPadre
    ''' <summary>
    ''' Maps each stored column name (nome) to its header text (intestazione); every name in the
    ''' saved string must be found here or the lookup on load fails.
    ''' </summary>
    Dim dtColonne As New DataTable
    Dim sqlObject As New SQLQuery
    Private Sub impGestVenduto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With dtColonne
            .Columns.Add("intestazione")
            .Columns.Add("nome")
        End With
        dtColonne.Rows.Add("Pulsante Dettagli", "Dettagli")
        dtColonne.Rows.Add("Data acq.", "DataVendita")
        dtColonne.Rows.Add("Trattamento", "Trattamento")
        dtColonne.Rows.Add("Effettuato/Prenotato", "EffPren")
        dtColonne.Rows.Add("Note", "note")
        'carico i dati dal db
        Dim elencoColonneVisibili() As String = ImpostazioniJunior.Impostazioni_colonne.returnStringOrder("gestvenduto").Split(";")
        ' The stored string alternates name and width, e.g. "Dettagli;10;DataVendita;15;", so each
        ' width is written to the row most recently added; the empty entry left by the trailing
        ' separator is skipped.
        For Each colonna As String In elencoColonneVisibili
            If IsNothing(colonna) Then Continue For
            If Trim(colonna) = String.Empty Then Continue For
            If IsNumeric(colonna) Then
                Me.DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Larghezza").Value = colonna
            Else
                Me.DataGridView1.Rows.Add(dtColonne.Select("nome='" & colonna & "'")(0)("nome"), dtColonne.Select("nome='" & colonna & "'")(0)("intestazione"))
            End If
        Next
        ' The defaults total 25+25+25+15+10 = 100, which satisfies the check made on save.
        If sonoPresentiValoriInGriglia() = False Then
            setValueInGrid(25, "Trattamento")
            setValueInGrid(25, "EffPren")
            setValueInGrid(25, "Note")
            setValueInGrid(15, "DataVendita")
            setValueInGrid(10, "Dettagli")
        End If
    End Sub
    ''' <summary>
    ''' Returns on the first row it reaches, so the result depends only on whether the first row has
    ''' a width.
    ''' </summary>
    Public Function sonoPresentiValoriInGriglia()
        For Each riga As DataGridViewRow In Me.DataGridView1.Rows
            If Not riga.Cells("Larghezza").FormattedValue = String.Empty Then
                Return True
            Else
                Return False
            End If
        Next
    End Function
    ''' <summary>
    ''' Sets the width of every row whose name matches; Option Compare Text makes the match ignore
    ''' case, so "Note" finds the row named "note".
    ''' </summary>
    Public Function setValueInGrid(value As Integer, nome As String)
        For Each riga As DataGridViewRow In Me.DataGridView1.Rows
            If riga.Cells("Nome").FormattedValue = nome Then
                riga.Cells("Larghezza").Value = value
            End If
        Next
    End Function

    Private Sub chiudiButton_Click(sender As Object, e As EventArgs) Handles chiudiButton.Click
        Me.Close()
    End Sub

    Private Sub salvaButton_Click(sender As Object, e As EventArgs) Handles salvaButton.Click
        ' The check compares against the total after sommaLarghezza has rounded it to an integer.
        If Not sommaLarghezza() = 100 Then
            MsgBox("Attenzione: la somma della larghezza colonna deve essere 100", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        Else
            ' Single quotes are doubled to keep the SQL literal intact; the UPDATE has no WHERE
            ' clause, so it writes this column on every row of Impostazioni_colonne.
            sqlObject.EseguiNonQuery("UPDATE Impostazioni_colonne set gestvenduto='" & returnStringForDB().Replace("'", "''") & "'")
            ' Lets the calling form reload the saved order and widths.
            If Not IsNothing(formPadre) Then DirectCast(formPadre, GiacenzaCliente).reorderColumnWithDbData()
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Builds name;width; pairs in the grid's current row order, the same format Load parses.
    ''' </summary>
    Public Function returnStringForDB() As String
        Dim stringa As String = String.Empty
        For Each riga As DataGridViewRow In DataGridView1.Rows
            stringa &= riga.Cells("Nome").Value & ";" & riga.Cells("Larghezza").Value & ";"
        Next
        Return stringa
    End Function
    ''' <summary>
    ''' Empty or non-numeric widths are skipped; the Decimal total is rounded by Convert.ToInt32,
    ''' e.g. 99.6 becomes 100.
    ''' </summary>
    Public Function sommaLarghezza() As Integer
        Dim sum As Decimal = 0
        For Each riga As DataGridViewRow In DataGridView1.Rows
            If IsNumeric(riga.Cells("Larghezza").Value) Then
                sum += riga.Cells("Larghezza").Value
            End If
        Next
        Return Convert.ToInt32(sum)
    End Function

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If IsNothing(e) Then Exit Sub
        If IsNothing(e.RowIndex) Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        Dim oldValue As String = DataGridView1.Rows(e.RowIndex).Cells("Larghezza").Value
        Dim valoreDefault As String = String.Empty
        If DataGridView1.Rows(e.RowIndex).Cells("Larghezza").FormattedValue <> String.Empty Then
            valoreDefault = DataGridView1.Rows(e.RowIndex).Cells("Larghezza").FormattedValue
        End If
        ' Cancelling returns an empty string, which leaves the grid unchanged.
        Dim myText As String = InputBox("Inserisci il valore della larghezza colonna (1-100):", "Larghezza colonna", valoreDefault)
        ' Values below 0 or above 100 are ignored; comparing the text with numbers converts it
        ' numerically.
        If myText <> String.Empty AndAlso IsNumeric(myText) AndAlso Not (myText < 0) Then
            'se è maggiore di 100 va in errore
            If myText > 100 Then Exit Sub
            DataGridView1.Rows(e.RowIndex).Cells("Larghezza").Value = myText
            ' The change is pushed onto a neighbour to keep the total steady: old 25 and new 30
            ' give -5, so a following row of 25 becomes 20. The difference is an Integer, so
            ' fractional changes are rounded.
            Dim moltiplicatore As Integer = oldValue - myText
            'Devo controllare se la riga è l'ultima oppure no
            If e.RowIndex = DataGridView1.Rows.Count - 1 Then
                'prende il valore precedente
                Dim newValue As Decimal = DataGridView1.Rows(e.RowIndex - 1).Cells("Larghezza").Value + moltiplicatore
                ' If the neighbour would fall outside 0-100 it is set to 0 instead, and the total
                ' then stays off 100 until further edits.
                If newValue >= 0 AndAlso Not newValue > 100 Then
                    DataGridView1.Rows(e.RowIndex - 1).Cells("Larghezza").Value = newValue
                Else
                    DataGridView1.Rows(e.RowIndex - 1).Cells("Larghezza").Value = 0
                End If
            Else
                'prende il valore successivo
                Dim newValue As Decimal = DataGridView1.Rows(e.RowIndex + 1).Cells("Larghezza").Value + moltiplicatore
                If newValue >= 0 AndAlso Not newValue > 100 Then
                    DataGridView1.Rows(e.RowIndex + 1).Cells("Larghezza").Value = newValue
                Else
                    DataGridView1.Rows(e.RowIndex + 1).Cells("Larghezza").Value = 0
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves the selected row down by lifting out the row below and reinserting it at the selected
    ''' row's old index, then selects the moved row again.
    ''' </summary>
    Private Sub moveDown()
        If Me.DataGridView1.RowCount > 0 Then
            If Me.DataGridView1.SelectedRows.Count > 0 Then
                Dim rowCount As Integer = Me.DataGridView1.Rows.Count()
                Dim currentIndex As Integer = Me.DataGridView1.SelectedCells(0).OwningRow.Index
                If currentIndex = rowCount - 1 Then Exit Sub

                With Me.DataGridView1.Rows
                    Dim row As DataGridViewRow = .Item(currentIndex + 1)
                    .Remove(row)
                    ' Unfrozen before reinsertion, since the grid keeps frozen rows together at
                    ' the top.
                    row.Frozen = False
                    .Insert(currentIndex, row)
                End With

                Me.DataGridView1.ClearSelection()
                Me.DataGridView1.Rows(currentIndex + 1).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of moveDown: the row above is removed, the selected row slides up into its place, and
    ''' the removed row is reinserted just below it.
    ''' </summary>
    Private Sub moveUp()
        If Me.DataGridView1.RowCount > 0 Then
            If Me.DataGridView1.SelectedRows.Count > 0 Then
                Dim rowCount As Integer = Me.DataGridView1.Rows.Count()
                Dim currentIndex As Integer = Me.DataGridView1.SelectedCells(0).OwningRow.Index
                If currentIndex = 0 Then Exit Sub

                With Me.DataGridView1.Rows
                    Dim row As DataGridViewRow = .Item(currentIndex - 1)
                    .Remove(row)
                    row.Frozen = False
                    .Insert(currentIndex, row)
                End With

                Me.DataGridView1.ClearSelection()
                Me.DataGridView1.Rows(currentIndex - 1).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Button2 moves the selected row up, and Button1 moves it down.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        moveUp()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        moveDown()
    End Sub
End Class
