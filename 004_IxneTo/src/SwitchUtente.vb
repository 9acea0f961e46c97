''' <summary>
''' Holds module-wide state: idAdmin, an Integer starting at 0, and four Strings starting empty.
''' </summary>
Module SwitchUtente
    Public idAdmin As Integer = 0
    Public u_admin As String = ""
    Public p_admin As String = ""
    Public u_switch As String = ""
    Public p_switch As String = ""

End Module
