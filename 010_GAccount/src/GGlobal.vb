Option Strict Off
Option Explicit On

Imports GAccount.GGAccount
Imports GBasic

''' <summary>
''' Module state shared by every GGAccount instance; each GGAccount constructor replaces these
''' objects.
''' </summary>
Module GGlobal
    ''' <summary>
    ''' Set by the first Init call that succeeds; it prevents any later setup.
    ''' </summary>
    Public InitOK As Boolean
    Public MMessage As GBasic.GMMessage
    Public Config As GBasic.GConfig
    Public MDB As GBasic.GMDB

    Public MAccount As GMAccount

    Public Const CONTROL As Short = 1
    ''' <summary>
    ''' The Validate methods read ConnectingUser from this instance.
    ''' </summary>
    Public GAI As GGAccount

    Public MValidationJournal As GMValidationJournal

    ' API declarations to check ODBC data sources

    Public Const ODBC_ADD_DSN As Short = 1 ' Add data source
    Public Const ODBC_CONFIG_DSN As Short = 2 ' Configure (edit) data source
    Public Const ODBC_REMOVE_DSN As Short = 3 ' Remove data source
    Public Const ODBC_ADD_SYS_DSN As Short = 4 ' Add data source
    Public Const ODBC_CONFIG_SYS_DSN As Short = 5 ' Configure (edit) data source

    Public Const vbAPINull As Integer = 0

    Public Function FindColItem(ByRef Col As Microsoft.VisualBasic.Collection, ByRef SKey As String) As Object
        ' Les collection (pour l'instant de type Objet) renvoie une erreur
        ' si on demande un objet qui n'est pas dans la collection.
        ' Cette fonction fait office d'intermédiaire permettant un
        ' test sur l'objet retourné

        ' en effet, si l'objet n'existe pas, on retourne un pointeur null
        ' au lieu de lever une erreur.

        ' Any error raised while reading the key, not only a missing key, yields Nothing.
        On Error GoTo ERR_

        FindColItem = Col.Item(SKey)

        Exit Function

ERR_:
        FindColItem = Nothing

    End Function

    ''' <summary>
    ''' fRequest takes one of the ODBC_* constants above.
    ''' </summary>
    Declare Function SQLConfigDataSource Lib "ODBCCP32.DLL" (ByVal hwndParent As Integer, ByVal fRequest As Integer, ByVal lpszDriver As String, ByVal lpszAttributes As String) As Integer

End Module
