Imports System.IO.Pipes
Imports System.Net.Mail
Imports FatturaElettronica
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Impostazioni
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
