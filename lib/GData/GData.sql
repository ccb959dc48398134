-- The main data base: companies, cashiers, contract customers, calendar periods.
CREATE TABLE Company (Code TEXT PRIMARY KEY, Name TEXT, Mail TEXT, MailServerName TEXT, MailServerPort INTEGER DEFAULT 25,
  MailSSL BOOLEAN DEFAULT 0, MailServerLogin TEXT, MailServerPwd TEXT);
-- ExportMailAlert: GCashier.EMailAdvertType (1 always, 2 if all OK, 3 if warnings), NULL for none.
CREATE TABLE Cashier (CompanyCode TEXT, Code TEXT, Mail TEXT, ExportMailAlert INTEGER, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE ContractCustomer (CompanyCode TEXT, Code TEXT, Name TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE CalendarPeriod (Calendar_CompanyCode TEXT, Calendar_Code TEXT, StartDate DATETIME, EndDate DATETIME, PeriodType_Code TEXT);
