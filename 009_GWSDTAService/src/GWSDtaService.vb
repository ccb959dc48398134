' Declares a session contract that is opened for a contractor service, with or without an
' authentication header, exposes a control type, and writes audit-log entries at a level taken
' from the LogLevel enum below.
Imports LorvaNor
Imports GDta.GLog
Imports GWSDTAService.GF

Public Interface ISession
  Sub Open(ByVal Service As GDta.GDeclaration.EContractorService)
  Sub Open(ByVal Service As GDta.GDeclaration.EContractorService, ByVal ahv As AuthenticationHeader)
  Sub Close()
  ReadOnly Property ControlType() As GDta.GDeclaration.EControlType
  ' Überladung der Sessionobjekt-Funktion
  Sub AddNewAuditLog(ByVal level As LogLevel, ByVal ex As Exception)
  ' Überladung der Sessionobjekt-Funktion
  Sub AddNewAuditLog(ByVal level As LogLevel, ByVal state As String)
  ' Überladung der Sessionobjekt-Funktion
  Sub AddNewAuditLog(ByVal level As LogLevel, ByVal state As String, ByVal ex As Exception)
End Interface

''' <summary>
''' Values are explicit integers that rise from 0 for Verbose to 3 for Error.
''' </summary>
Public Enum LogLevel As Integer
  Verbose = 0
  Info = 1
  Warning = 2
  [Error] = 3
End Enum
