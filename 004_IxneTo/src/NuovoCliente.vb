' Designer-generated half of a partial Windows Forms form, declaring only its components container
' field.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NuovoCliente
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

End Class
