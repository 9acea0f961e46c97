''' <summary>
''' A class with shared members rather than a module: a module member named MsgBox would capture
''' every unqualified MsgBox call of the program.
''' </summary>
Public NotInheritable Class funzioni_pubbliche
    ''' <summary>
    ''' Shows the message box of Interaction.MsgBox. Buttons also takes the MessageBoxButtons and
    ''' MessageBoxIcon values the callers pass, whose numbers are those of MsgBoxStyle.
    ''' </summary>
    Public Shared Function MsgBox(Prompt As Object, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional Title As Object = Nothing) As MsgBoxResult
        Return Interaction.MsgBox(Prompt, Buttons, Title)
    End Function
End Class
