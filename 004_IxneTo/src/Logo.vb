''' <summary>
''' The centre's logo filling the main window. Inside this class the name Logo is the form itself,
''' so the image is always reached as ModuloImpostazioni.Logo.
''' </summary>
Public Class Logo

    Private Sub Logo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1_Click()
    End Sub

    ''' <summary>
    ''' Shows the logo of the last settings load; the settings window calls it after saving a new
    ''' logo.
    ''' </summary>
    Friend Sub PictureBox1_Click() Handles PictureBox1.Click
        ModuloImpostazioni.AggiornaForm(PictureBox1)
    End Sub
End Class
