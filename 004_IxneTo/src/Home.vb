<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Components created with this container are released when it is disposed, so it has to stay
    ''' alive as long as the form does.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    '*********STRING DEKLARACIONET NË PËRGJITHËSI*******
    '****Deklarohet numri i formave**********
    Private m_ChildFormNumber As Integer
    '****Deklarohen variablat booleane per backup****

    '***************PROMEMORIA TELEFONI AUTOMATICO****
    Dim _dtTemp As DataTable

End Class
