''' <summary>
''' What a library tells the data base set-up tool about its data base.
''' </summary>
Public Interface IDatabaseConfigurator
    ReadOnly Property JobType() As GDeclaration.EDBJob
    Function GetDSN(ByVal CompanyCode As String) As GDsn
    ReadOnly Property DataTransfertScriptName() As String
    ReadOnly Property ScriptName() As String
    ReadOnly Property SQLServerDBName(ByVal CompanyCode As String) As String
    ReadOnly Property SQLServerFileName(ByVal CompanyCode As String, ByVal SeasonCode As String) As String
    ReadOnly Property HasPhotoPath() As Boolean
    Property PhotoPath() As String
End Interface
