''' <summary>
''' The program's language. The numbers are those stored in the LANG columns, and the names those
''' read from lang.ns or the registry (Module1.loadLanguageVar).
''' </summary>
Module MultiLangModule
    Public Enum LanguageEnum
        it = 0
        en = 1
        es = 2
        fr = 3
        de = 4
    End Enum

    ''' <summary>Other names for Italian used by some forms.</summary>
    Public Enum lingua
        italiano = LanguageEnum.it
    End Enum
    Public Enum LINGUE
        ITA = LanguageEnum.it
    End Enum

    Public LinguaSelezionata As LanguageEnum = LanguageEnum.it
End Module
