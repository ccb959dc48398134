-- The main data base: companies, cashiers, contract customers, calendar periods.
CREATE TABLE Company (Code TEXT PRIMARY KEY, Name TEXT, Mail TEXT, MailServerName TEXT, MailServerPort INTEGER DEFAULT 25,
  MailSSL BOOLEAN DEFAULT 0, MailServerLogin TEXT, MailServerPwd TEXT);
-- ExportMailAlert: GCashier.EMailAdvertType (1 always, 2 if all OK, 3 if warnings), NULL for none.
CREATE TABLE Cashier (CompanyCode TEXT, Code TEXT, Mail TEXT, ExportMailAlert INTEGER, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE ContractCustomer (CompanyCode TEXT, Code TEXT, Name TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE CalendarPeriod (Calendar_CompanyCode TEXT, Calendar_Code TEXT, StartDate DATETIME, EndDate DATETIME, PeriodType_Code TEXT);
-- 013_GReportClient's reports: clients, orders, payments, sales, lists, currencies.
CREATE TABLE TCurrency (Code, Label, CodeAlpha, Format, WithBlank, SymbolFirst, Rate, CurrencyType);
CREATE TABLE Client (CompanyCode, Code, Name, Surname, BirthDate, Address1, Address2, Address3, Address4, PostCode, Town,
  ContractCustomer_Code, ContractCustomer_CompanyCode, ClientType, Country_ListCode, Nationality_ListCode, Identity_ListCode,
  Heading_ListCode, TelephonNumber, MobilNumber, FaxNumber, Mail, Comment, CExternalRef, NPAI);
CREATE TABLE Family (CompanyCode, Code, Label, FamilyType_ListCode, FExternalRef, Mailing, Member_CompanyCode, FamilyChef, FamilyLink_ListCode);
CREATE TABLE PaymentType (Code, Label, DisplayOrder);
CREATE TABLE InfoListItem (CompanyCode, InfoList_Code, Code, Label);
CREATE TABLE tmpInfoLabel (CompanyCode, InfoList_Code, Code, Label, InfoType);
CREATE TABLE CurrentOrder (CompanyCode, Code, Client_Code, OrderDate, TotalAmount, Comment, ExternalRef, InternalStatus,
  ContractCustomer_Code, Status_ListCode, OrderSource_ListCode, CancelReason_ListCode, ExpectedSaleDate, SaleCashDeskModel,
  EditionDate, InsertDate, CancelDate, InternalRef, SendToHome, Address1, Address2, Address3, PostCode, Town, Country_ListCode);
CREATE TABLE EditOrder AS SELECT * FROM CurrentOrder;
CREATE TABLE SOCurrentOrder (CompanyCode, Order_Code, Client_Code, InternalRef, TicketCompanyCode, TicketCode, TicketLabel,
  TicketMinUnit, TicketUsage, PriceGroupCode, Quantity, TicketPrice, Amount, TaxRate, RealNumberOfPrinted, StartValidityDate);
CREATE TABLE SOEditOrder AS SELECT * FROM SOCurrentOrder;
CREATE TABLE CurrentPaymentOrder (CompanyCode, Code, Client_Code, PaymentDate, CurrencyAmount, Comment, ExternalRef, InternalStatus,
  ContractCustomer_Code, PaymentTypeCode, CurrencyCode, Amount, Difference, EndValidityDate, EncashDate, InsertDate, CancelDate,
  CancelReason_ListCode, MainCurrencyCode);
CREATE TABLE EncashPaymentOrder AS SELECT * FROM CurrentPaymentOrder;
CREATE TABLE ClientPaymentOperation (CompanyCode, ClientCompanyCode, ClientCode, PaymentTypeCode, CurrencyCode, CurrencyAmount,
  Amount, Difference, OperationDate, AccountingDate, ContractCustomerCode, Voucher);
CREATE TABLE ClientSaleOperation (CompanyCode, InternalRef, CashState_InternalRef, TransactionCode, OperationType, ClientCode,
  AccountingDate, TicketCompanyCode, TicketCode, TicketLabel, TicketMinUnit, TicketUsage, TicketQuantity, TicketPrice, Amount,
  PriceGroupCode, RateTax, ContractCustomerCode, Voucher);
CREATE TABLE ClientSaleMoreInfo (ClientSaleOperation_CompanyCode, ClientSaleOperation_CashStateRef,
  ClientSaleOperation_InternalRef, MoreInfoCode, NumOrder, Info, Quantity);
CREATE TABLE BadgeHisto (CompanyCode, Client_Code, NumBadge, Valid);
CREATE TABLE Member (CompanyCode, Client_Code, Family_Code);
CREATE TABLE MileHisto (CompanyCode, ClientCode, TransactionCode, SaleRef, CashDeskRef, InsertDate, Label, Quantity);
CREATE TABLE Ticket (CompanyCode, Code, MinUnit, Label, ProductType_CompanyCode, ProductType_Code, CustomerType_CompanyCode,
  CustomerType_Code, Unit_CompanyCode, Unit_Code);
CREATE TABLE Validity (CompanyCode, Code, Usage, Label);
CREATE TABLE Unit (CompanyCode, Code, Label);
CREATE TABLE ProductType (CompanyCode, Code, Label);
CREATE TABLE CustomerType (CompanyCode, Code, Label);
CREATE TABLE PriceGroup (CompanyCode, Code, Label);
CREATE TABLE Tax (CompanyCode, Code, Label);
CREATE TABLE TaxPeriod (CompanyCode, Tax_Code, Rate);
CREATE TABLE Period (CompanyCode, Calendar_Type, Calendar_Code, PeriodType_Code, StartDate, EndDate);
CREATE TABLE PeriodType (CompanyCode, Calendar_Type, Calendar_Code, Code, Label);
CREATE TABLE CashDesk (CompanyCode, Code, Label);
CREATE TABLE CashDeskModel (CompanyCode, Code, Label);
