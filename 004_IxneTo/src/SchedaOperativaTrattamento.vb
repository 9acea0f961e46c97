' Fills an Excel template with the client's name and the values typed into this form, saves the
' copy on the desktop and offers to open it. The Generate button calls GeneraFoglio, which loads
' the template from the Modelli folder under the startup path, passes its first sheet to
' modificadoc and then saves. Cliente is read without a check, so it must be set before the button
' is clicked.
Option Compare Text

Imports System.IO
Imports OfficeOpenXml

Public Class SchedaOperativaTrattamento
    Friend Cliente As Cliente
    Private OpenExcel As String = My.Resources.consensotratt_01
    Private nomefile As String = "\" + My.Resources.schedaoperativa_01 + " - "
    Private Sub SetLangString() Handles MyBase.Load

    End Sub

    Public Sub GeneraFoglio()
        Dim fileLocation As String
        fileLocation = Application.StartupPath + "\" + "Modelli" + "\" + "SchedaOperativaTrattamento" + ".xlsx"
        '--------------------------------------
        Dim template As FileInfo
        template = New FileInfo(fileLocation)

        Dim excelPackage As ExcelPackage
        excelPackage = New ExcelPackage(template)

        Try
        Dim workbook As ExcelWorkbook
        workbook = excelPackage.Workbook

        Dim worksheet As ExcelWorksheet
        worksheet = workbook.Worksheets(1)

        modificadoc(worksheet)

            ' The name joins the desktop path, the resource title with " - ", then name, space and
            ' surname.
            Dim newFile = New FileInfo(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + nomefile + Cliente.Nome + " " + Cliente.Cognome + ".xlsx")

            excelPackage.SaveAs(newFile)
            Dim myres = MsgBox(OpenExcel, vbYesNo Or vbQuestion)
            If myres = vbYes Then
                Process.Start(newFile.FullName)
            End If
        Catch ex As Exception
            ' Any failure after the package is opened ends here instead of propagating, so the
            ' button handler still resets the cursor and closes the form.
            Stack.CatchError(ex, Nothing, "")
        Finally
            ' Runs on success and on failure.
            excelPackage.Dispose()
        End Try
    End Sub

    Private Sub modificadoc(ByVal foglio As ExcelWorksheet)           '----- Registrazione
        ' Cells are (row, column) positions that must match the template's layout.
        foglio.Cells(5, 2).Value = Cliente.Nome
        foglio.Cells(5, 9).Value = Cliente.Cognome
        foglio.Cells(6, 2).Value = ZonaText.Text
        foglio.Cells(6, 5).Value = FototipoText.Text
        foglio.Cells(6, 9).Value = MorfoText.Text
        foglio.Cells(6, 11).Value = DataValue.Value.ToShortDateString
        foglio.Cells(7, 3).Value = RepCosmText.Text
        foglio.Cells(7, 5).Value = TestText.Text
        foglio.Cells(7, 7).Value = "J: " + JText.Text
        foglio.Cells(7, 8).Value = "Hz: " + HzText.Text
        foglio.Cells(7, 10).Value = ReazioneText.Text
    End Sub
    Private Sub GeneraButton_Click(sender As Object, e As EventArgs) Handles GeneraButton.Click
        Cursor = Cursors.WaitCursor

        GeneraFoglio()

        Cursor = Cursors.Default
        ' Closes whether or not the sheet was saved.
        Me.Close()
    End Sub

    Private Sub thisFormClosing() Handles MyBase.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
End Class
