''' <summary>
''' The notice shown, as a dialog, where a trial limit stops an action (cabins, accounts with
''' login). Its button closes it with DialogResult OK.
''' </summary>
Public Class msgTrial
End Class
