''' <summary>
''' Form that, on Shown, loads grid rows for idPassato, showing Totale as two-decimal currency;
''' AnnullaButton closes it.
''' </summary>
Public Class MatAcqInc
    ''' <summary>
    ''' Set this before showing the form, or 0 is queried.
    ''' </summary>
    Friend idPassato As Integer = 0

    Sub New()

        InitializeComponent()

    End Sub

    Friend Sub RiempiGrid() Handles Me.Shown
        LiquidazioniDataGridView.DataSource = New MovimentoIncentivi().ReturnDTLiquid(idPassato)
        LiquidazioniDataGridView.Columns("Totale").DefaultCellStyle.Format = "C2"
    End Sub

    Private Sub AnnullaButton_Click(sender As Object, e As EventArgs) Handles AnnullaButton.Click
        Me.Close()
    End Sub

End Class
