''' <summary>The enums of the data library that the catalogue importer (004) uses.</summary>
Partial Public Module GDeclaration
    ''' <summary>The languages a label is kept in (GetLanguageString gives their codes).</summary>
    Public Enum EListLanguage
        French
        English
        German
        Italian
    End Enum

    Public Enum ECalendarType
        cPURCHAS = 1
    End Enum
End Module
