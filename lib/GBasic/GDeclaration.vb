''' <summary>
''' Enums shared by the program's parts. Several parts spell the same value in different ways;
''' each spelling is a member with that value.
''' </summary>
Partial Public Module GDeclaration
    Public Enum EErrorLevel
        NoError = 0
        INFORMATION = 1
        ErrInfo = 1
        ENormal = 1
        errNormal = 1
        WARNING = 2
        ERR_Warning = 2
        elWarning = 2
        Alert = 2
        EError = 3
        elError = 3
        ERROR_SHOW = 3
        NoCorrection = 3
        ECritical = 4
        elCritical = 4
        ERROR_CRITICAL = 4
        Fatal = 5
        elFatalError = 5
        ERR_Fatal = 5
    End Enum

    ''' <summary>
    ''' The SQL dialect of a data base. The SQLite files that GMDB opens take the server
    ''' dialect (gServer): quoted ISO dates, 1/0 booleans, UPDATE ... FROM.
    ''' </summary>
    Public Enum EDBDriverType
        gAccess = 0
        ACCESSDriver = 0
        EDDTAccess = 0
        gServer = 1
        SQLServerDriver = 1
        OleDB = 1
        SQLNativeClient = 2
    End Enum
End Module
