''' <summary>
''' An invoice of a contract customer (table Invoice).
''' </summary>
Public Class GInvoice
    ''' <summary>
    ''' Every wrapper field is created with the object, because GIDataBase.Query fills wrappers
    ''' through their existing Value instead of replacing them.
    ''' </summary>
    Public Adjustment As New GBasic.GBBoolean
    Public AdjustmentAmount As New GBasic.GBDouble
    ''' <summary>
    ''' Each public field name is a column of table Invoice, so adding a field adds a column to
    ''' every InsertInvoiceRaw.
    ''' </summary>
    Public Code As New GBasic.GBString
    Public Comment As New GBasic.GBString
    Public CompanyCode As New GBasic.GBString
    ''' <summary>
    ''' GetAllInvoiceRides finds a customer's invoices by this pair, and FindInvoice looks an
    ''' invoice up by Code with CompanyCode.
    ''' </summary>
    Public ContractCustomer_Code As New GBasic.GBString
    Public ContractCustomer_CompanyCode As New GBasic.GBString
    Public ContractDiscount As New GBasic.GBDouble
    Public CreationDate As New GBasic.GBDate
    Public CreditAmount As New GBasic.GBDouble
    Public CreditAmountRest As New GBasic.GBDouble
    Public CurrencyCode As New GBasic.GBString
    Public DetailAmount As New GBasic.GBDouble
    ''' <summary>
    ''' Enum fields start at their 0 member, and Insert writes them as integers.
    ''' </summary>
    Public DetailPresentation As GDeclaration.EIDetailPresentation
    Public EDComment As New GBasic.GBString
    Public Edit As New GBasic.GBBoolean
    Public EndDate As New GBasic.GBDate
    Public ExternalRef As New GBasic.GBString
    Public ExtraDiscount As New GBasic.GBDouble
    Public Group_Code As New GBasic.GBString
    Public Group_CompanyCode As New GBasic.GBString
    Public Group_Type As New GBasic.GBString
    Public IDateMode As GDeclaration.EIDateMode
    Public InformationAmount As New GBasic.GBDouble
    Public InvoiceAmount As New GBasic.GBDouble
    Public InvoiceAmountTotal As New GBasic.GBDouble
    Public Irrecoverable As New GBasic.GBBoolean
    ''' <summary>
    ''' When one of these dates is null, Insert writes NULL for it.
    ''' </summary>
    Public IrrecoverableDate As New GBasic.GBDate
    Public IsAlreadySent As New GBasic.GBBoolean
    Public IType As GDeclaration.EInvoiceType
    Public LimitVoucher As New GBasic.GBBoolean
    Public MoreInfo As New GBasic.GBBoolean
    Public PartialPayment As New GBasic.GBDouble
    Public PaymentAmountRest As New GBasic.GBDouble
    Public PaymentAmountTotal As New GBasic.GBDouble
    Public PaymentDate As New GBasic.GBDate
    Public PPComment As New GBasic.GBString
    Public PriceGroup As New GBasic.GBBoolean
    Public Rollup As GDeclaration.EIRollup
    Public SaleAmount As New GBasic.GBDouble
    Public SalePayDetailAmount As New GBasic.GBDouble
    Public SaveSaleAmount As New GBasic.GBBoolean
    Public StartDate As New GBasic.GBDate
    Public Status As GDeclaration.EInvoiceStatus
    Public TaxAmount As New GBasic.GBDouble
    Public TaxInformationAmount As New GBasic.GBDouble
    Public TermPayDetailAmount As New GBasic.GBDouble
    Public TotalsPresentation As GDeclaration.EITotalsPresentation
    Public ValidationDate As New GBasic.GBDate
End Class
