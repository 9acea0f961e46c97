' Fetches a notification table from the web service, shows it in a grid and adds an extra Link
' column that shows an icon wherever column 3 has text. LoadNotifiche runs on form load and picks
' the service method by the current culture name. The paint, click and hover handlers all read
' column 3 of the same row and find the Link column by name. They exit early when the grid has no
' columns, which is how LoadNotifiche leaves it when there is nothing to show.
Option Compare Text

Public Class NotifyArea
    Sub New()
        InitializeComponent()
    End Sub

    Friend Sub LoadNotifiche() Handles MyBase.Load

        Try
            Dim dt As DataTable
            ' Only an exact neutral name such as "en" matches, so a name like "en-US" falls
            ' through to the default NotificheAdmin call.
            If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
                dt = WebService._WebS.NotificheAdminInglese(8).Tables(0)
            ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
                dt = WebService._WebS.NotificheAdminSpagnolo(8).Tables(0)
            ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
                dt = WebService._WebS.NotificheAdminFrancese(8).Tables(0)
            ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
                dt = WebService._WebS.NotificheAdminTedesco(8).Tables(0)
            Else
                dt = WebService._WebS.NotificheAdmin(8).Tables(0)
            End If
            ' A null or empty table clears the columns, so the other handlers see a count of zero
            ' and do nothing.
            If IsNothing(dt) Then
                DataGridView1.Columns.Clear()
                Exit Sub
            ElseIf dt.Rows.Count = 0 Then
                DataGridView1.Columns.Clear()
                Exit Sub
            End If
            DataGridView1.DataSource = dt

            ' FillWeight is relative: Link gets 8 and column 0 gets 30, while other columns keep
            ' their own weights.
            DataGridView1.Columns.Add(New DataGridViewTextBoxColumn() With {.Name = "Link", .HeaderText = "", .FillWeight = 8})

            DataGridView1.Columns("Link").DefaultCellStyle.SelectionBackColor = Color.Transparent

            DataGridView1.Columns(0).DefaultCellStyle.Format = "d"

            DataGridView1.Columns(0).FillWeight = 30

            DataGridView1.Columns(2).Visible = False

        Catch ex As Exception
            ' Any failure while loading shows Panel1 instead of the grid contents.
            Panel1.Visible = True

        End Try

    End Sub

    Private Sub clearsel() Handles MyBase.Shown
        ' Runs on Shown, after binding, so no row appears selected when the form opens.
        DataGridView1.ClearSelection()
    End Sub

    Private Sub InvoiceLinesDataGridView_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If DataGridView1.Columns.Count = 0 Then Exit Sub
        Try
            If e.ColumnIndex = DataGridView1.Columns("Link").Index AndAlso e.RowIndex >= 0 Then
                If DataGridView1(3, e.RowIndex).FormattedValue <> "" Then
                    ' Paints the normal cell first, then centres the icon. For a cell 40 wide and
                    ' an icon 16 wide, the icon starts at X + 12.
                    e.Paint(e.CellBounds, DataGridViewPaintParts.All)
                    Using newImage As Bitmap = My.Resources._1437659438_free_25
                        e.Graphics.DrawImage(newImage,
                          CInt((e.CellBounds.Width / 2) - (newImage.Width / 2)) + e.CellBounds.X,
                          CInt((e.CellBounds.Height / 2) - (newImage.Height / 2)) + e.CellBounds.Y, newImage.Width, newImage.Height)
                    End Using
                    ' Stops the grid from painting the cell again over the icon.
                    e.Handled = True
                End If

            End If

        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If DataGridView1.Columns.Count = 0 Then Exit Sub

        Try

            If e.ColumnIndex = DataGridView1.Columns("Link").Index Then
                ' The DBNull check comes first because comparing DBNull with "" would throw.
                If IsDBNull(DataGridView1(3, e.RowIndex).Value) Then Exit Sub

                If DataGridView1(3, e.RowIndex).Value <> "" Then
                    Dim target As Uri = Nothing
                    ' Only absolute http or https addresses are passed to Process.Start. Anything
                    ' else is ignored.
                    If Uri.TryCreate(Convert.ToString(DataGridView1(3, e.RowIndex).Value), UriKind.Absolute, target) AndAlso
                       (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
                        Process.Start(target.AbsoluteUri)
                    End If
                End If
            End If


        Catch ex As Exception
            Stack.CatchError(ex, Nothing, "")
        End Try
    End Sub

    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter

        If DataGridView1.Columns.Count = 0 Then Exit Sub

        Try

            ' Negative indices mean header cells, which have no row to read.
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
            Dim dgv As DataGridView = TryCast(sender, DataGridView)

            If e.ColumnIndex = dgv.Columns("Link").Index And DataGridView1(3, e.RowIndex).FormattedValue <> "" Then
                dgv.Cursor = Cursors.Hand
            Else
                dgv.Cursor = Cursors.Default
            End If

        Catch
        End Try
    End Sub
End Class
