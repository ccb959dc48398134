-- The main data base: companies, settings, cashiers, contract customers, contracts, calendars, price groups,
-- and the client layer's clients, badges and client sale history.
CREATE TABLE Config (CompanyCode TEXT, FrenchFiscalRule BOOLEAN DEFAULT 0, UseControlTicketNumber BOOLEAN DEFAULT 0,
  TermPayment_Code TEXT DEFAULT '', StartDate DATETIME, EndDate DATETIME);
CREATE TABLE Company (Code TEXT PRIMARY KEY, Name TEXT, Mail TEXT, MailServerName TEXT, MailServerPort INTEGER DEFAULT 25,
  MailSSL BOOLEAN DEFAULT 0, MailServerLogin TEXT, MailServerPwd TEXT, Rights TEXT DEFAULT '', AutomaticMoreInfoCancel BOOLEAN DEFAULT 0);
-- ExportMailAlert: GCashier.EMailAdvertType (1 always, 2 if all OK, 3 if warnings), NULL for none.
CREATE TABLE Cashier (CompanyCode TEXT, Code TEXT, Mail TEXT, ExportMailAlert INTEGER, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE ContractCustomer (CompanyCode TEXT, Code TEXT, Name TEXT, Contract_CompanyCode TEXT, Contract_Code TEXT,
  PRIMARY KEY (CompanyCode, Code));
CREATE TABLE BlockContract (CompanyCode TEXT, Code TEXT, Group_CompanyCode TEXT, Group_Code TEXT, Group_Type TEXT,
  Calendar_CompanyCode TEXT, Calendar_Code TEXT, Calendar_Type INTEGER, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE CommContract (CompanyCode TEXT, Code TEXT, IGroupTicket_CompanyCode TEXT, IGroupTicket_Code TEXT,
  StartCommDate DATETIME, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE ContractPriceGroup (CompanyCode TEXT, Contract_Code TEXT, PriceGroup_Code TEXT, PGType INTEGER);
CREATE TABLE Calendar (CompanyCode TEXT, Code TEXT, Type INTEGER, PRIMARY KEY (CompanyCode, Code, Type));
CREATE TABLE CalendarPeriod (Calendar_CompanyCode TEXT, Calendar_Code TEXT, StartDate DATETIME, EndDate DATETIME, PeriodType_Code TEXT);
-- 013_GReportClient's reports: clients, orders, payments, sales, lists, currencies.
CREATE TABLE TCurrency (Code, Label, CodeAlpha, Format, WithBlank, SymbolFirst, Rate, CurrencyType);
CREATE TABLE Client (CompanyCode TEXT, Code TEXT, Name TEXT, Surname TEXT, BirthDate DATETIME, Address1 TEXT,
  Address2 TEXT, Address3 TEXT, Address4 TEXT, PostCode TEXT, Town TEXT, Country_ListCode TEXT,
  Nationality_ListCode TEXT, Identity_ListCode TEXT, Heading_ListCode TEXT, TelephonNumber TEXT, MobilNumber TEXT,
  FaxNumber TEXT, Mail TEXT, Comment TEXT, CardQuantity INTEGER DEFAULT 0, ICCard TEXT DEFAULT '',
  NumBagde TEXT DEFAULT '', ContractCustomer_CompanyCode TEXT DEFAULT '', ContractCustomer_Code TEXT DEFAULT '',
  ClientType, CExternalRef, NPAI, PRIMARY KEY (CompanyCode, Code));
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
CREATE TABLE ClientSaleOperation (CompanyCode TEXT, CashState_InternalRef TEXT, InternalRef INTEGER,
  AccountingDate DATETIME, OperationDate DATETIME, OperationType INTEGER, TransactionCode INTEGER, CashDeskCode TEXT,
  CashDeskModelCode TEXT, UserCode TEXT, Amount REAL, Difference REAL, CurrencyAmount REAL, Deposit REAL,
  RateTax REAL, TaxAmount REAL, MainCurrencyCode TEXT, CurrencyCode TEXT, PaymentTypeCode TEXT,
  TicketCompanyCode TEXT, TicketCode TEXT, TicketMinUnit INTEGER, TicketLabel TEXT, TicketPrice REAL,
  TicketQuantity INTEGER, TicketUsage INTEGER, NumFirstTicket INTEGER, NumControlTicket INTEGER,
  StartValidityDate DATETIME, EndValidityDate DATETIME, PriceGroupCompanyCode TEXT, PriceGroupCode TEXT,
  ContractCustomerCompanyCode TEXT, ContractCustomerCode TEXT, Voucher TEXT, ClientCompanyCode TEXT, ClientCode TEXT,
  OrderCompanyCode TEXT, OrderCode TEXT, MSaleOperation_CompanyCode TEXT, MSaleOperation_CashStateRef TEXT,
  MSaleOperation_InternalRef INTEGER, PRIMARY KEY (CompanyCode, CashState_InternalRef, InternalRef));
CREATE TABLE ClientPaymentOperation AS SELECT * FROM ClientSaleOperation WHERE 0;
CREATE TABLE ClientSaleMoreInfo (ClientSaleOperation_CompanyCode TEXT, ClientSaleOperation_CashStateRef TEXT,
  ClientSaleOperation_InternalRef INTEGER, MoreInfoCompanyCode TEXT, MoreInfoCode TEXT, InternalRef INTEGER,
  Info TEXT, Quantity INTEGER, NumOrder INTEGER);
CREATE TABLE BadgeHisto (CompanyCode TEXT, Client_Code TEXT, NumBadge TEXT, CreationDate DATETIME,
  DeliveryDate DATETIME, EndValidityDate DATETIME, Valid BOOLEAN, Manual BOOLEAN,
  CashState_InternalRef TEXT DEFAULT '', CauseDate DATETIME);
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
CREATE TABLE GroupTicket (CompanyCode TEXT, Group_Type TEXT, Group_Code TEXT, Ticket_Code TEXT, Ticket_MinUnit INTEGER,
  PeriodType_Code TEXT, Percentage REAL DEFAULT 0);
CREATE TABLE CConfig (CompanyCode TEXT PRIMARY KEY, SaleHisto BOOLEAN DEFAULT 0, IdClient INTEGER DEFAULT 0);
CREATE TABLE ClientPaymentMoreInfo (ClientPaymentOperation_CompanyCode TEXT, ClientPaymentOperation_CashStateRef TEXT,
  ClientPaymentOperation_InternalRef INTEGER, MoreInfoCompanyCode TEXT, MoreInfoCode TEXT, InternalRef INTEGER, Info TEXT);
-- 005 (ride shift maker): currency and term payment settings, the customers' ride contracts, the cash desk of a
-- computer (LockKey), ride mail alerts, ticket usage and tax, tax periods, prices.
ALTER TABLE Config ADD COLUMN MainCurrency_Code TEXT DEFAULT '';
ALTER TABLE Config ADD COLUMN TermPayment_CompanyCode TEXT DEFAULT '';
ALTER TABLE ContractCustomer ADD COLUMN Valid BOOLEAN DEFAULT 1;
ALTER TABLE ContractCustomer ADD COLUMN RideContract_CompanyCode TEXT DEFAULT '';
ALTER TABLE ContractCustomer ADD COLUMN RideContract_Code TEXT DEFAULT '';
-- RideMailAlert: GCashier.EMailAdvertType (1 always, 2 on success, 3 on failure), NULL for none.
ALTER TABLE Cashier ADD COLUMN RideMailAlert INTEGER;
ALTER TABLE CashDesk ADD COLUMN LockKey TEXT;
ALTER TABLE PaymentType ADD COLUMN CompanyCode TEXT;
ALTER TABLE Ticket ADD COLUMN Usage INTEGER;
ALTER TABLE Ticket ADD COLUMN TaxCode TEXT;
ALTER TABLE Ticket ADD COLUMN Tax_CompanyCode TEXT;
ALTER TABLE TaxPeriod ADD COLUMN StartDate DATETIME;
ALTER TABLE TaxPeriod ADD COLUMN EndDate DATETIME;
CREATE TABLE Price (CompanyCode TEXT, PriceGroup_Code TEXT, Ticket_Code TEXT, Ticket_MinUnit INTEGER, Usage INTEGER,
  Currency_Code TEXT, StartDate DATETIME, EndDate DATETIME, Price REAL);
CREATE TABLE RideContract (CompanyCode TEXT, Code TEXT, InvoiceMode INTEGER DEFAULT 0, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE RideContractPriceGroup (Contract_CompanyCode TEXT, Contract_Code TEXT, SalePG_CompanyCode TEXT, SalePG_Code TEXT,
  ValPG_CompanyCode TEXT, ValPG_Code TEXT);
-- The sale (GAutomat, 006) reads the data model that the catalogue import writes: a ticket's tax (Ticket.TaxCode: Tax.Rate),
-- print (Ticket.Printable), validity (Ticket.Unit_Code: Validity); a ticket's (TicketSale) photo, sale period
-- (StartSale..EndSale, NULL: no bound) and deposit ticket (Caution_Code); prices (Price) of a ticket's usage
-- (number of units) in a price group for validity dates StartDate..EndDate; link tickets. Then the cash desk's notifications,
-- shifts, transactions and the tickets they sold, and the reservations to pick up.
CREATE TABLE TicketSale (CompanyCode TEXT, Ticket_Code TEXT, WithPhoto BOOLEAN DEFAULT 0,
  StartSale DATETIME, EndSale DATETIME, Caution_Code TEXT, PRIMARY KEY (CompanyCode, Ticket_Code));
CREATE TABLE LinkTicket (CompanyCode TEXT, Ticket_Code TEXT, Usage INTEGER, Link_Code TEXT, Link_Usage INTEGER,
  LinkQuantity INTEGER DEFAULT 1, LinkOptional BOOLEAN DEFAULT 0);
CREATE TABLE Notification (Id INTEGER PRIMARY KEY, Severity TEXT, ValidFrom DATETIME, ValidTo DATETIME, Name TEXT, Description TEXT);
CREATE TABLE CashDeskShift (Id INTEGER PRIMARY KEY, OpenDate DATETIME, CloseDate DATETIME);
CREATE TABLE SaleTransaction (Id INTEGER PRIMARY KEY, Shift_Id INTEGER, TransactionDate DATETIME, CashAmount REAL,
  CustomerAmount REAL, Data TEXT, Ordered BOOLEAN DEFAULT 0);
CREATE TABLE SaleTicket (Transaction_Id INTEGER, TicketNumber INTEGER, Ticket_Code TEXT, Usage INTEGER, Label TEXT,
  UnitPrice REAL, TaxRate REAL, Deferred BOOLEAN, Printed BOOLEAN, ValidityDate DATETIME);
CREATE TABLE Reservation (Code TEXT, Ticket_Code TEXT, Usage INTEGER, PriceGroup_Code TEXT, Quantity INTEGER,
  ValidityDate DATETIME, SurName TEXT, Name TEXT, BirthDate DATETIME, PickedUp BOOLEAN DEFAULT 0);

-- 003_DALTALIN's look-ups: products, price and consumer categories of the access-control catalogue by external
-- reference (catalogue id-service id), the tickets of a price group, the "Artificial ... Group" groups, more-infos.
ALTER TABLE Ticket ADD COLUMN ExternalRef TEXT DEFAULT '';
ALTER TABLE Ticket ADD COLUMN Printable BOOLEAN DEFAULT 1;
ALTER TABLE Ticket ADD COLUMN DepositAllowed BOOLEAN DEFAULT 0;
ALTER TABLE Ticket ADD COLUMN Support_CompanyCode TEXT DEFAULT '';
ALTER TABLE Ticket ADD COLUMN Support_Code TEXT DEFAULT '';
ALTER TABLE PriceGroup ADD COLUMN ExternalRef TEXT DEFAULT '';
ALTER TABLE CustomerType ADD COLUMN ExternalRef TEXT DEFAULT '';
ALTER TABLE ContractCustomer ADD COLUMN ExternalRef TEXT DEFAULT '';
ALTER TABLE Company ADD COLUMN PriceGroup_CompanyCode TEXT DEFAULT '';
ALTER TABLE Company ADD COLUMN PriceGroup_Code TEXT DEFAULT '';
ALTER TABLE GroupTicket ADD COLUMN Group_CompanyCode TEXT;
ALTER TABLE GroupTicket ADD COLUMN Ticket_CompanyCode TEXT;
CREATE TABLE ParamTicket (PriceGroup_CompanyCode TEXT, PriceGroup_Code TEXT, Ticket_CompanyCode TEXT, Ticket_Code TEXT,
  Ticket_MinUnit INTEGER, ExternalRef TEXT DEFAULT '');
CREATE TABLE TGroup (CompanyCode TEXT, Code TEXT, Label TEXT, ExternalRef TEXT DEFAULT '', PRIMARY KEY (CompanyCode, Code));
CREATE TABLE MoreInfo (CompanyCode TEXT, Code TEXT, Label TEXT, ExternalRef TEXT DEFAULT '', DTAKey TEXT DEFAULT '',
  InfoList_CompanyCode TEXT DEFAULT '', InfoListCode TEXT DEFAULT '', MIType INTEGER, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE PrintingFormat (PriceGroup_CompanyCode TEXT, PriceGroup_Code TEXT, Support_CompanyCode TEXT, Support_Code TEXT,
  PrinterType INTEGER, PFType INTEGER, Code TEXT);
-- 004_GarsaRen's catalogue import: external references, sale profiles, groups, supports, labels per language.
ALTER TABLE TCurrency ADD COLUMN CodeIso TEXT;
ALTER TABLE TCurrency ADD COLUMN CompanyCode TEXT;
ALTER TABLE TCurrency ADD COLUMN ExternalRef TEXT DEFAULT '';
ALTER TABLE Ticket ADD COLUMN MaxUnit INTEGER;
ALTER TABLE Validity ADD COLUMN ExternalRef TEXT;
ALTER TABLE ProductType ADD COLUMN ExternalRef TEXT;
ALTER TABLE Tax ADD COLUMN ExternalRef TEXT;
ALTER TABLE Tax ADD COLUMN Rate REAL;
ALTER TABLE Calendar ADD COLUMN ExternalRef TEXT;
ALTER TABLE Calendar ADD COLUMN Label TEXT;
ALTER TABLE CashDeskModel ADD COLUMN ExternalRef TEXT;
ALTER TABLE CashDeskModel ADD COLUMN Geographic BOOLEAN DEFAULT 0;
ALTER TABLE CashDeskModel ADD COLUMN LockContractCustomer BOOLEAN DEFAULT 0;
ALTER TABLE CashDeskModel ADD COLUMN Valid BOOLEAN DEFAULT 1;
ALTER TABLE TGroup ADD COLUMN GroupType_Code TEXT;
CREATE TABLE Support (CompanyCode TEXT, Code TEXT, Label TEXT, ExternalRef TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE CashDeskModelCompany (CashDeskModel_CompanyCode TEXT, CashDeskModel_Code TEXT, Company_Code TEXT, Subordinate BOOLEAN);
CREATE TABLE CashDeskModelPriceGroup (CashDeskModel_CompanyCode TEXT, CashDeskModel_Code TEXT, PriceGroup_CompanyCode TEXT,
  PriceGroup_Code TEXT);
CREATE TABLE LocalizedLabel (OwnerTable TEXT, CompanyCode TEXT, Code TEXT, Language INTEGER, Label TEXT);
