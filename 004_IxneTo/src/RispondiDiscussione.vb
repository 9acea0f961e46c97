' Shows the replies of the discussion whose id is in _id, fetched from the web service into a grid
' on load. AggiornaDGV reloads them and is also called by Risposta after posting, so _id must be
' set before the form loads. Grid headers take localized labels. Button1 passes _id to Risposta
' and opens it.
Option Compare Text

Public Class RispondiDiscussione
    Friend _id As Integer
    Private mex As String = My.Resources.rispondidiscussione_01
    Private mexFrom As String = My.Resources.rispondidiscussione_02

    Private Sub SetLangString() Handles MyBase.Load
        ' Option Compare Text makes these matches case-insensitive but still whole-name, so any
        ' other name, including region-specific ones such as en-US, keeps the resource strings.
        If Threading.Thread.CurrentThread.CurrentCulture.Name = "en" Then
            mex = "Message"
            mexFrom = "Post by:"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "es" Then
            mex = "Mensaje"
            mexFrom = "Mensaje por:"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "fr" Then
            mex = "Message"
            mexFrom = "Posté par:"
        ElseIf Threading.Thread.CurrentThread.CurrentCulture.Name = "de" Then
            mex = "Nachricht"
            mexFrom = "Beitrag von:"
        End If
    End Sub
    Private Sub CaricaDiscussione() Handles MyBase.Load
        AggiornaDGV()
    End Sub

    ''' <summary>
    ''' Rebinds to the first returned table, then reapplies formatting, because FormatDGV reads mex
    ''' and mexFrom.
    ''' </summary>
    Friend Sub AggiornaDGV()
        DataGridView1.DataSource = _WebS.SocialLeggiSecondoLivello(_id).Tables(0)
        FormatDGV()
    End Sub
    Private Sub FormatDGV()
        ' FormatDGV expects the columns idCategoria, soggettoPostante and messaggio; any missing
        ' name makes Columns(...) return Nothing and throws.
        DataGridView1.Columns("idCategoria").Visible = False
        DataGridView1.Columns("soggettoPostante").HeaderText = mexFrom
        DataGridView1.Columns("messaggio").HeaderText = mex
        ' When columns fill the grid, this is weighed against the default 100 of the others, so
        ' the message column gets 1.8 times their width.
        DataGridView1.Columns("messaggio").FillWeight = 180
        DataGridView1.ClearSelection()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The id must be assigned before ApriForm so that Risposta posts under this discussion.
        Risposta._id = _id
        ApriForm(Risposta, Home)

    End Sub

    ''' <summary>
    ''' Clears again on Shown, since binding during Load can leave a cell selected.
    ''' </summary>
    Public Sub clearsel() Handles Me.Shown
        DataGridView1.ClearSelection()
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub
End Class
