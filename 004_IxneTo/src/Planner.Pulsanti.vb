' Handles the planner form's extra buttons. Most pass a target form and Home to ApriForm. Two
' export grids: Grid2 goes to a printer through SourceGrid's GridPrintDocument, and Grid5 is saved
' as a PNG image. LockPermessiUser ties one button to the logged-in user's permissions.
' restituisciListaAppContigui builds a one-line summary of the contiguous appointments around
' Grid5's active cell, and keeps the fetched table in dtAppuntamentiContiguiOrdinati. Option
' Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports SourceGrid
Imports SourceGrid.Cells.Views
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Imaging
Imports SourceGrid.Exporter
Imports System.Drawing.Printing
Imports SourceGrid.Selection
Imports IxneTo.FunzioniFormMDI
Imports IxneTo.CustomGridRows
Imports IxneTo.altrefunzioni


Partial Public Class Planner
    Inherits System.Windows.Forms.Form

    Private Sub analisiapp_click() Handles analisiappbutton.Click
        ApriForm(analisiAndamentoApp, Home)
    End Sub

    Private Sub FerieButton_Click(sender As Object, e As EventArgs) Handles FerieButton.Click
        ApriForm(GestioneFerie, Home)
    End Sub

    Private Sub TurniButton_Click(sender As Object, e As EventArgs) Handles TurniButton.Click
        ApriForm(GestioneTurni, Home)
    End Sub

    Private Sub CabineButton_Click(sender As Object, e As EventArgs) Handles CabineButton.Click
        ApriForm(GestioneCabine, Home)
    End Sub

    Private Sub appricoButton_Click(sender As Object, e As EventArgs) Handles appricoButton.Click
        ApriForm(AppuntamentiRicorrenti, Home)
    End Sub

    Private Sub NotificaCancButton_Click(sender As Object, e As EventArgs) Handles NotificaCancButton.Click
        ApriForm(GestioneAvvisiClienti, Home)
    End Sub

    ''' <summary>
    ''' Only CabineButton is governed here; it is shown only when the user's risorse permission is
    ''' set.
    ''' </summary>
    Private Sub LockPermessiUser()

        With UtenteLoggato.Permessi

            CabineButton.Visible = .risorse


        End With


    End Sub

    Private Sub maccButton_Click(sender As Object, e As EventArgs) Handles maccButton.Click
        ApriForm(Macchinari, Home)
    End Sub

    Private Sub sondaggiButton_Click(sender As Object, e As EventArgs) Handles sondaggiButton.Click
        ApriForm(valOperatore, Home)
    End Sub

    Private Sub newInc() Handles addIncButton.Click
        ApriForm(NuovaFattura, Home)
    End Sub

    Public Sub stampaCalendar() Handles stampaPlannerButton.Click

        ' An empty grid is rejected up front, which also keeps the range below from getting a
        ' negative end row.
        If Grid2.Rows.Count <= 0 Then
            MsgBox("Non risulta nulla da stampare in griglia", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim sfd As New PrintDialog
        Dim exporter As New Exporter.GridPrintDocument(Grid2)
        exporter.DefaultPageSettings.Landscape = True

        ' Every row is printed but the last three columns are left out; with 10 columns, columns 0
        ' through 6 print.
        exporter.RangeToPrint = New SourceGrid.Range(0, 0, Grid2.Rows.Count - 1, Grid2.Columns.Count - 4)
        exporter.PageHeaderText = "Stampato il " + Now.ToShortDateString() + " alle " + Now.ToShortTimeString
        exporter.PageFooterText = vbTab + "Pagina [PageNo] di [PageCount]"
        exporter.DefaultPageSettings.PaperSource.RawKind = PaperSourceKind.SmallFormat
        exporter.DefaultPageSettings.Landscape = True


        sfd.UseEXDialog = True
        sfd.Document = exporter


        ' Printing starts only after the user confirms the dialog, and any print error is shown in
        ' a message box instead of being thrown.
        If DialogResult.OK = sfd.ShowDialog Then
            Try
                'call the main method
                exporter.Print()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

        End If


    End Sub


    Private Sub stampaPButton_Click(sender As Object, e As EventArgs) Handles stampaPButton.Click

        If Grid5.Rows.Count <= 0 Then
            MsgBox("Non risulta nulla da stampare in griglia", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim dialog As New SaveFileDialog
        dialog.Filter = "PNG Files (*.png)|*.png|All Files (*.*)|*.*"
        'Open the dialog
        If dialog.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        Dim exporter As New Exporter.Image()

        ' The image spans Grid5's complete range and is always saved as PNG, even when "All Files"
        ' is chosen; Using disposes the bitmap afterwards.
        Using bmp As Bitmap = exporter.Export(Grid5, Grid5.CompleteRange)
            bmp.Save(dialog.FileName, Imaging.ImageFormat.Png)
        End Using

    End Sub


    ''' <summary>
    ''' The result looks like "&lt;long date&gt; alle ore 10:30 - TreatmentA, TreatmentB.", with one
    ''' treatment name per contiguous appointment row.
    ''' </summary>
    Friend Function restituisciListaAppContigui(_appStart As Appuntamento, Optional bypassOpCheck As Boolean = False) As String

        Dim listoutput As String

        Dim i As Integer = 0
        With Me

            ' The active cell's column and that column plus 2 are passed along with the client and
            ' operator IDs; bypassOpCheck is forwarded unchanged.
            dtAppuntamentiContiguiOrdinati = RestituisciAppContiguiDaSpostare(.Grid5.Selection.ActivePosition, Grid5, .Grid5.Selection.ActivePosition.Column + 2, _appStart.Cliente.ID, .Grid5.Selection.ActivePosition.Column, _appStart.Operatrice.ID, bypassOpCheck)

            Dim primadata As String = String.Empty

            For Each app As DataRow In .dtAppuntamentiContiguiOrdinati.Rows


                Dim tmpApp As New Appuntamento
                tmpApp.CaricaDati(app)

                ' Only the first row sets the date and start time, so the heading follows the
                ' table's order.
                If primadata = String.Empty Then

                    primadata = tmpApp.Data.ToLongDateString + " alle ore " + Appuntamento.returnStartDateTime(tmpApp.ID).ToShortTimeString

                End If

                listoutput &= tmpApp.Trattamento.Nome

                i += 1

                ' i counts processed rows, so every name but the last gets a comma; three rows
                ' give "A, B, C."
                If i < .dtAppuntamentiContiguiOrdinati.Rows.Count Then

                    listoutput &= ", "

                Else

                    listoutput &= "."

                End If

            Next

            ' With no rows, both parts stay empty and the function returns just " - ".
            listoutput = primadata + " - " + listoutput

        End With
        Return listoutput

    End Function


End Class
