Imports System.Runtime.CompilerServices

Module ExtensionTabControl
    ''' <summary>
    ''' Removes the page whose Name is pageName; nothing happens when there is none.
    ''' </summary>
    <Extension()>
    Public Sub HideTabPage(tc As TabControl, pageName As String)
        tc.TabPages.RemoveByKey(pageName)
    End Sub
End Module
