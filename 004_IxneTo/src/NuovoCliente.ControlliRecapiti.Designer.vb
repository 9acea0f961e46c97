Partial Class NuovoCliente
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label15 As Label
    Friend WithEvents LuogoNascitaText As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents AnnoText As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents NoteText As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents verdeRadioButton As RadioButton
    Friend WithEvents gialloRadioButton As RadioButton
    Friend WithEvents redRadioButton As RadioButton
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents civicoTextBox As TextBox
    Friend WithEvents Label69 As Label
    Friend WithEvents ProvinciaText As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents EmailText As TextBox
    Friend WithEvents CittàText As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents CapText As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents IndirizzoText As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TelefonoText As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Telefono2Text As TextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents selIMGButton As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TabControl1 As TabControl
End Class
