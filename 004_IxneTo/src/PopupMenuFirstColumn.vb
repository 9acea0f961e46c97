' Gives the Planner's first column a right-click menu that switches a highlight on or off for a
' cell value and stores it in the HighlightedCells table of a SQL Server CE database. OnMouseUp
' renames the only menu item to match the weekday group of the date in Planner.DateTimePicker1 and
' remembers the clicked position. HighlightCells then reads that position and either deletes an
' existing record for the same value and group or inserts a new one. It then sets the cell view to
' classicModel or highlightModel. Each insert or delete clears dtPublic._dtHighlightedCellsPublic,
' and getHighlightedCells returns the whole table.
Option Compare Text

Public Class PopupMenuFirstColumn : Inherits SourceGrid.Cells.Controllers.ControllerBase
    Dim menu As New ContextMenu
    ''' <summary>
    ''' OnMouseUp and HighlightCells share this field: it is set to the clicked cell on a right
    ''' click and reset to a new Position on any other button.
    ''' </summary>
    Dim Position As New SourceGrid.Position

    ''' <summary>
    ''' The integer values of this enum are what gets stored in the type column of HighlightedCells.
    ''' </summary>
    Public Enum typeOfHighlight
        lun_ven = 0
        sab = 1
        dom = 2
    End Enum

    ''' <summary>
    ''' These are shared views: yellow marks a highlighted cell, and the light blue classicModel
    ''' brings back the normal look when a highlight is removed.
    ''' </summary>
    Public Shared highlightModel As New SourceGrid.Cells.Views.Cell With {
            .BackColor = Color.Yellow,
            .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
        }

    Public Shared classicModel As New SourceGrid.Cells.Views.Cell With {
        .BackColor = Color.LightBlue,
        .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
    }

    Public Sub New()
        'Aggiungi li voci del menu
        menu.MenuItems.Add("Evidenzia", AddressOf Me.HighlightCells)
    End Sub

    ''' <summary>
    ''' Saturday and Sunday have their own groups and every other day falls to lun_ven; for example,
    ''' a Wednesday returns lun_ven (0) and a Sunday returns dom (2).
    ''' </summary>
    Public Shared Function GetTypeByDate(ByVal _d As DateTime) As typeOfHighlight
        Dim r = typeOfHighlight.lun_ven

        If _d.DayOfWeek = DayOfWeek.Saturday Then r = typeOfHighlight.sab
        If _d.DayOfWeek = DayOfWeek.Sunday Then r = typeOfHighlight.dom

        Return r
    End Function

    ''' <summary>
    ''' Apre menu col tasto destro.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Public Overrides Sub OnMouseUp(ByVal sender As SourceGrid.CellContext, ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(sender, e)

        'selezione
        Planner.Grid5.Selection.Focus(sender.Position, True)

        If e.Button = MouseButtons.Right Then
            ' The label follows the date currently picked, not the clicked cell, and
            ' HighlightCells uses the same date to choose the type.
            Select Case GetTypeByDate(Planner.DateTimePicker1.Value)
                Case typeOfHighlight.lun_ven
                    menu.MenuItems(0).Text = "Evidenzia Lun.-Ven."
                Case typeOfHighlight.sab
                    menu.MenuItems(0).Text = "Evidenzia tutti i Sab."
                Case typeOfHighlight.dom
                    menu.MenuItems(0).Text = "Evidenzia tutte le Dom."
            End Select

            menu.Show(sender.Grid, New Point(e.X, e.Y))

            Position = sender.Position
        Else
            Position = New SourceGrid.Position
        End If

    End Sub

    ''' <summary>
    ''' Works as a toggle: it returns True only when it inserted a highlight, and False when it
    ''' removed one, found no value, or caught an error; Finally refreshes the grid in every case.
    ''' </summary>
    Public Function HighlightCells(ByVal sender As Object, ByVal e As System.EventArgs) As Boolean
        Try
            Dim val = Planner.Grid5(Position.Row, Position.Column).Value
            Dim typeToTest = GetTypeByDate(Planner.DateTimePicker1.Value)

            If Not IsNothing(Position) And Not IsNothing(val) Then
                ' deleteIfExist both checks and deletes, so a value already highlighted in this
                ' group is removed and restored to classicModel instead of being inserted a second
                ' time.
                If Not deleteIfExist(val, typeToTest) Then

                    Dim q As String = "insert into HighlightedCells([value],[row],[column],[type]) values(@value,@row,@column,@type)"

                    ' Each command gets its own connection, built from the shared connection
                    ' string, and EseguiNonQuery runs it.
                    Dim sqlCom As New SqlServerCe.SqlCeCommand(q, New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))
                    With sqlCom.Parameters
                        .AddWithValue("@value", val)
                        .AddWithValue("@row", Position.Row)
                        .AddWithValue("@column", Position.Column)
                        .AddWithValue("@type", typeToTest)
                    End With

                    Dim Sql As New SQLQuery
                    Sql.EseguiNonQuery(sqlCom)

                    Planner.Grid5.Item(Position.Row, Position.Column).View = highlightModel
                    ' Cleared after every insert and delete, together with the clearing in
                    ' deleteIfExist.
                    dtPublic._dtHighlightedCellsPublic = Nothing

                    Return True

                Else
                    'già evidenziata
                    'quindi la deselezioniamo
                    Planner.Grid5.Item(Position.Row, Position.Column).View = classicModel

                    Return False
                End If
            Else
                ' A cell without a value is reset to the normal view without touching the
                ' database.
                Planner.Grid5.Item(Position.Row, Position.Column).View = classicModel

                Return False
            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "HighlightCells()")

            Return False
        Finally
            Planner.Grid5.Refresh()
        End Try
    End Function

    ''' <summary>
    ''' Matches on value and type only, not on row or column, so every record with that value in the
    ''' same weekday group is deleted; it returns True only when a delete ran.
    ''' </summary>
    Private Function deleteIfExist(ByVal val As String, ByVal t As typeOfHighlight)
        Try
            Dim Sql As New SQLQuery

            ' The type goes into the text as its integer, so sab gives type='1', while the value
            ' is bound through @value.
            Dim sqlComH As New SqlServerCe.SqlCeCommand("select COUNT(*) AS Counter from HighlightedCells where type='" & CInt(t).ToString & "' and value=@value ", New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))

            With sqlComH.Parameters
                .AddWithValue("@value", val)
            End With

            Dim dt = Sql.RestituisciDataTable(sqlComH)

            If dt.Rows.Count > 0 Then
                ' COUNT(*) gives a single row, and the delete runs only when its count is above
                ' zero.
                If dt.Rows(0).Item(0) > 0 Then

                    Dim q As String = "delete from HighlightedCells where type='" & CInt(t).ToString & "' and value=@value"

                    ' The same command and its @value parameter are reused for the delete by
                    ' replacing only CommandText.
                    sqlComH.CommandText = q

                    Sql.EseguiNonQuery(sqlComH)
                    dtPublic._dtHighlightedCellsPublic = Nothing

                    Return True
                End If
            End If

            Return False
        Catch ex As Exception
            ' An error here returns False, so HighlightCells goes on to the insert branch.
            Stack.CatchError(ex, Nothing, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns every stored highlight of all types, or Nothing if the query throws, so callers have
    ''' to handle Nothing.
    ''' </summary>
    Public Shared Function getHighlightedCells() As DataTable
        Try
            Dim Sql As New SQLQuery

            Dim sqlCom As New SqlServerCe.SqlCeCommand("select * from HighlightedCells", New SqlServerCe.SqlCeConnection(ModuloAccesso.Conn.ConnectionString))

            Dim dt = Sql.RestituisciDataTable(sqlCom)

            Return dt
        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")

            Return Nothing
        End Try
    End Function

End Class
