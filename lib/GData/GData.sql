-- The main data base: companies, cashiers, contract customers, calendar periods.
CREATE TABLE Company (Code TEXT PRIMARY KEY, Name TEXT, Mail TEXT, MailServerName TEXT, MailServerPort INTEGER DEFAULT 25,
  MailSSL BOOLEAN DEFAULT 0, MailServerLogin TEXT, MailServerPwd TEXT);
-- ExportMailAlert: GCashier.EMailAdvertType (1 always, 2 if all OK, 3 if warnings), NULL for none.
CREATE TABLE Cashier (CompanyCode TEXT, Code TEXT, Mail TEXT, ExportMailAlert INTEGER, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE ContractCustomer (CompanyCode TEXT, Code TEXT, Name TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE CalendarPeriod (Calendar_CompanyCode TEXT, Calendar_Code TEXT, StartDate DATETIME, EndDate DATETIME, PeriodType_Code TEXT);
-- The data model that the catalogue import writes and the sale (GAutomat, 006) reads: product types, customer
-- types, units (validity categories), price groups (price categories), tickets with their usage, prices by
-- validity date, link tickets; then the cash desk's shifts, its transactions and the tickets they sold.
CREATE TABLE ProductType (CompanyCode TEXT, Code TEXT, Label TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE CustomerType (CompanyCode TEXT, Code TEXT, Label TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE Unit (CompanyCode TEXT, Code TEXT, Label TEXT, PRIMARY KEY (CompanyCode, Code));
CREATE TABLE PriceGroup (CompanyCode TEXT, Code TEXT, Label TEXT, PRIMARY KEY (CompanyCode, Code));
-- A ticket is sold from StartSale to EndSale (NULL: no bound); Caution_Code names the deposit ticket.
CREATE TABLE Ticket (CompanyCode TEXT, Code TEXT, Label TEXT, ProductType_CompanyCode TEXT, ProductType_Code TEXT,
  CustomerType_CompanyCode TEXT, CustomerType_Code TEXT, Unit_CompanyCode TEXT, Unit_Code TEXT, TaxRate REAL DEFAULT 0,
  WithPhoto BOOLEAN DEFAULT 0, Printable BOOLEAN DEFAULT 1, StartSale DATETIME, EndSale DATETIME, Caution_Code TEXT,
  PRIMARY KEY (CompanyCode, Code));
-- The price of a ticket for a usage (number of units) in a price group, for validity dates StartDate..EndDate.
CREATE TABLE Price (CompanyCode TEXT, Ticket_Code TEXT, Usage INTEGER, PriceGroup_Code TEXT, StartDate DATETIME,
  EndDate DATETIME, Amount REAL);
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
CREATE TABLE TCurrency (Code, Label, CodeAlpha, CFormat, WithBlank, SymbolFirst, Rate, CurrencyType);
