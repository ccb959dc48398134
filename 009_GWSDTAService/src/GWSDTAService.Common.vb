Imports LorvaNor

''' <summary>
''' Partner-facing contract, so every implementer must supply all members. Batch calls take arrays
''' and return arrays of per-item errors or confirmations. In GetPermissions, DateTime is a value
''' type and cannot be Nothing, so StartDateSpecified and EndDateSpecified tell whether each date
''' bound was given.
''' </summary>
Public Interface IContractorService
  ' Bestellfassbaren Produktkatalog des Leistungsträgers abholen
  Function GetProductCatalog() As Catalog

  ' Kontaktdaten des Vertragpartners abholen
  Function GetContractorData() As Contractor

  ' Buchen von Produkten mit minimalen Pflichteinträgen (eine Identifikation wird erstellt)
  Function BookOrders(ByVal OrderInformations() As OrderInformation) As OrderConfirmation()

  ' Stornieren von Produkten
  Function CancelItems(ByVal ItemIdentifiers() As ItemIdentifier) As CancelationError()

  ' Stornieren von Zugriffsberechtigungen eines Tickets
  Function CancelTicketItems(ByVal TicketItemIdentifiers() As TicketItemIdentifier) As CancelationError()

  ' Identifikationen blockieren
  Function BlockIdentifications(ByVal BlockIdentificationCallItems() As BlockIdentificationCallItem) As IdentificationError()

  ' Identifikationen freigeben
  Function UnblockIdentifications(ByVal Identifications() As Identification) As IdentificationError()

  ' Prüfen des Konsumationsstatuses einer oder mehrerer Permissions anhand deren Serialnummer
  Function CheckOrderConsumptionStatus(ByVal ConsumptionIdentifierList() As ConsumptionIdentifier) As ConsumptionItem()

  ' Abholen des Online Status aller assoziierten Zugangsstellen
  Function CheckOnlineStatus() As AccessLocationItem()

  ' Liefert zu einer PermissionSerialNumber die Permission und deren Choices
  Function GetPermission(ByVal PermissionSerialNumber As String) As Permission

  ' Liefert eine Liste mit Permissions eines Contractors (validiert) evt. zu einem Klienten und innerhalb eines Zeitraumes
  Function GetPermissions(ByVal Identification As Identification, ByVal StartDate As DateTime, ByVal StartDateSpecified As Boolean, ByVal EndDate As DateTime, ByVal EndDateSpecified As Boolean, ByVal OnlyValidOnes As Boolean) As Permission()

  ' Blockieren von Permissions
  Function BlockPermissions(ByVal BlockPermissionCallItems() As BlockPermissionCallItem) As PermissionError()

  ' Freigeben von Permissions
  Function UnblockPermissions(ByVal PermissionSerialNumbers() As String) As PermissionError()

  ' Aktuelle Version abholen
  Function GetVersion() As LorvaNor.Version

End Interface
