' Stands in for the DevAge helpers that come with SourceGrid: text alignment of the views, opening
' a file with its program and an error message box.
Imports System.Windows.Forms

Namespace DevAge.Drawing
    Public Enum ContentAlignment
        MiddleLeft = 16
        MiddleCenter = 32
    End Enum
End Namespace

Namespace DevAge.Shell
    Public Class Utilities
        ''' <summary>Opens a file with the program the system associates with it.</summary>
        Public Shared Sub OpenFile(fileName As String)
            Process.Start(fileName)
        End Sub
    End Class
End Namespace

Namespace DevAge.Windows.Forms
    Public Class ErrorDialog
        Public Shared Sub Show(owner As IWin32Window, exception As Exception, caption As String)
            MessageBox.Show(owner, exception.Message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class
End Namespace
