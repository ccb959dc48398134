-- The main data base: companies, cashiers, contract customers, calendar periods.
CREATE TABLE Company (Code TEXT PRIMARY KEY, Name TEXT, Mail TEXT, MailServerName TEXT, MailServerPort INTEGER DEFAULT 25,
  MailSSL BOOLEAN DEFAULT 0, MailServerLogin TEXT, MailServerPwd TEXT);
-- ExportMailAlert: GCashier.EMailAdvertType (1 always, 2 if all OK, 3 if warnings), NULL for none.
CREATE TABLE Cashier (CompanyCode TEXT, Code TEXT, Mail TEXT, ExportMailAlert INTEGER, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE ContractCustomer (CompanyCode TEXT, Code TEXT, Name TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE CalendarPeriod (Calendar_CompanyCode TEXT, Calendar_Code TEXT, StartDate DATETIME, EndDate DATETIME, PeriodType_Code TEXT);
-- 005 (ride shift maker): settings, the company's rights, ride contracts and what a sale needs.
CREATE TABLE Config (CompanyCode TEXT, StartDate DATETIME, MainCurrency_Code TEXT, TermPayment_CompanyCode TEXT, TermPayment_Code TEXT);
ALTER TABLE Company ADD COLUMN Rights TEXT DEFAULT '';
ALTER TABLE Company ADD COLUMN AutomaticMoreInfoCancel BOOLEAN DEFAULT 0;
ALTER TABLE ContractCustomer ADD COLUMN Valid BOOLEAN DEFAULT 1;
ALTER TABLE ContractCustomer ADD COLUMN RideContract_CompanyCode TEXT DEFAULT '';
ALTER TABLE ContractCustomer ADD COLUMN RideContract_Code TEXT DEFAULT '';
-- RideMailAlert: GCashier.EMailAdvertType (1 always, 2 on success, 3 on failure), NULL for none.
ALTER TABLE Cashier ADD COLUMN RideMailAlert INTEGER;
CREATE TABLE TCurrency (Code, Label, CodeAlpha, CFormat, WithBlank, SymbolFirst, Rate, CurrencyType);
CREATE TABLE CashDesk (CompanyCode TEXT, Code TEXT, Label TEXT DEFAULT '', LockKey TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE Ticket (CompanyCode TEXT, Code TEXT, MinUnit INTEGER, Usage INTEGER, Label TEXT DEFAULT '', TaxCode TEXT,
  Tax_CompanyCode TEXT, PRIMARY KEY (CompanyCode, Code, MinUnit));
CREATE TABLE TaxRate (CompanyCode TEXT, Tax_Code TEXT, StartDate DATETIME, EndDate DATETIME, Rate REAL);
CREATE TABLE PaymentType (CompanyCode TEXT, Code TEXT, Label TEXT DEFAULT '', DisplayOrder INTEGER DEFAULT 0, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE PriceGroup (CompanyCode TEXT, Code TEXT, Label TEXT DEFAULT '', PRIMARY KEY (CompanyCode, Code));
CREATE TABLE Price (CompanyCode TEXT, PriceGroup_Code TEXT, Ticket_Code TEXT, Ticket_MinUnit INTEGER, Usage INTEGER,
  Currency_Code TEXT, StartDate DATETIME, EndDate DATETIME, Price REAL);
CREATE TABLE RideContract (CompanyCode TEXT, Code TEXT, InvoiceMode INTEGER DEFAULT 0, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE RideContractPriceGroup (Contract_CompanyCode TEXT, Contract_Code TEXT, SalePG_CompanyCode TEXT, SalePG_Code TEXT,
  ValPG_CompanyCode TEXT, ValPG_Code TEXT);
