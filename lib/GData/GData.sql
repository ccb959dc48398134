-- The main data base: companies, settings, contract customers, contracts, calendars, price groups.
CREATE TABLE Config (CompanyCode TEXT, MainCurrencyCode TEXT DEFAULT 'EUR', FrenchFiscalRule BOOLEAN DEFAULT 0,
  UseControlTicketNumber BOOLEAN DEFAULT 0, TermPayment_Code TEXT DEFAULT '', StartDate DATETIME, EndDate DATETIME);
CREATE TABLE Company (Code TEXT PRIMARY KEY, Rights TEXT DEFAULT '', AutomaticMoreInfoCancel BOOLEAN DEFAULT 0);
CREATE TABLE ContractCustomer (CompanyCode TEXT, Code TEXT, Contract_CompanyCode TEXT, Contract_Code TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE BlockContract (CompanyCode TEXT, Code TEXT, Group_CompanyCode TEXT, Group_Code TEXT, Group_Type TEXT,
  Calendar_CompanyCode TEXT, Calendar_Code TEXT, Calendar_Type INTEGER, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE CommContract (CompanyCode TEXT, Code TEXT, IGroupTicket_CompanyCode TEXT, IGroupTicket_Code TEXT,
  StartCommDate DATETIME, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE ContractPriceGroup (CompanyCode TEXT, Contract_Code TEXT, PriceGroup_Code TEXT, PGType INTEGER);
CREATE TABLE Calendar (CompanyCode TEXT, Code TEXT, Type INTEGER, PRIMARY KEY (CompanyCode, Code, Type));
CREATE TABLE CalendarPeriod (Calendar_CompanyCode TEXT, Calendar_Code TEXT, StartDate DATETIME, EndDate DATETIME, PeriodType_Code TEXT);
CREATE TABLE GroupTicket (CompanyCode TEXT, Group_Type TEXT, Group_Code TEXT, Ticket_Code TEXT, Ticket_MinUnit INTEGER,
  PeriodType_Code TEXT, Percentage REAL DEFAULT 0);
-- 005 (ride shift maker): mail settings, ride contracts and what a sale needs.
ALTER TABLE Config ADD COLUMN MainCurrency_Code TEXT DEFAULT 'EUR';
ALTER TABLE Config ADD COLUMN TermPayment_CompanyCode TEXT DEFAULT '';
ALTER TABLE Company ADD COLUMN Mail TEXT DEFAULT '';
ALTER TABLE Company ADD COLUMN MailServerName TEXT DEFAULT '';
ALTER TABLE Company ADD COLUMN MailServerPort INTEGER DEFAULT 25;
ALTER TABLE Company ADD COLUMN MailSSL BOOLEAN DEFAULT 0;
ALTER TABLE Company ADD COLUMN MailServerLogin TEXT DEFAULT '';
ALTER TABLE Company ADD COLUMN MailServerPwd TEXT DEFAULT '';
ALTER TABLE ContractCustomer ADD COLUMN Name TEXT DEFAULT '';
ALTER TABLE ContractCustomer ADD COLUMN Valid BOOLEAN DEFAULT 1;
ALTER TABLE ContractCustomer ADD COLUMN RideContract_CompanyCode TEXT DEFAULT '';
ALTER TABLE ContractCustomer ADD COLUMN RideContract_Code TEXT DEFAULT '';
-- RideMailAlert: GCashier.EMailAdvertType (1 always, 2 on success, 3 on failure), NULL for none.
CREATE TABLE Cashier (CompanyCode TEXT, Code TEXT, Mail TEXT, RideMailAlert INTEGER, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE CashDesk (CompanyCode TEXT, Code TEXT, Label TEXT DEFAULT '', LockKey TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE Ticket (CompanyCode TEXT, Code TEXT, MinUnit INTEGER, Usage INTEGER, Label TEXT DEFAULT '', TaxCode TEXT,
  Tax_CompanyCode TEXT, PRIMARY KEY (CompanyCode, Code, MinUnit));
CREATE TABLE TaxRate (CompanyCode TEXT, Tax_Code TEXT, StartDate DATETIME, EndDate DATETIME, Rate REAL);
CREATE TABLE PaymentType (CompanyCode TEXT, Code TEXT, Label TEXT DEFAULT '', PRIMARY KEY (CompanyCode, Code));
CREATE TABLE PriceGroup (CompanyCode TEXT, Code TEXT, Label TEXT DEFAULT '', PRIMARY KEY (CompanyCode, Code));
CREATE TABLE Price (CompanyCode TEXT, PriceGroup_Code TEXT, Ticket_Code TEXT, Ticket_MinUnit INTEGER, Usage INTEGER,
  Currency_Code TEXT, StartDate DATETIME, EndDate DATETIME, Price REAL);
CREATE TABLE RideContract (CompanyCode TEXT, Code TEXT, InvoiceMode INTEGER DEFAULT 0, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE RideContractPriceGroup (Contract_CompanyCode TEXT, Contract_Code TEXT, SalePG_CompanyCode TEXT, SalePG_Code TEXT,
  ValPG_CompanyCode TEXT, ValPG_Code TEXT);
