''' <summary>
''' An item of a CheckedListBox: the list shows name, and id is read back from the checked items.
''' </summary>
Public Class cElement
    Public Property id As Integer
    Public Property name As String
    Public Property enabled As Boolean

    Public Overrides Function ToString() As String
        Return name
    End Function
End Class
