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
