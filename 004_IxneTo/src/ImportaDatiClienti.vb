''' <summary>
''' Declares a module with no members, so it holds no state and runs nothing.
''' </summary>
Module ImportaDatiClienti

End Module
