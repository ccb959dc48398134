-- The client data base: clients, their badges and the history of their sales and payments.
CREATE TABLE CConfig (CompanyCode TEXT PRIMARY KEY, SaleHisto BOOLEAN DEFAULT 0, IdClient INTEGER DEFAULT 0);
CREATE TABLE Client (CompanyCode TEXT, Code TEXT, CardQuantity INTEGER DEFAULT 0, ICCard TEXT DEFAULT '', NumBagde TEXT DEFAULT '',
  ContractCustomer_CompanyCode TEXT DEFAULT '', ContractCustomer_Code TEXT DEFAULT '', PRIMARY KEY (CompanyCode, Code));
CREATE TABLE BadgeHisto (CompanyCode TEXT, Client_Code TEXT, NumBadge TEXT, CreationDate DATETIME, DeliveryDate DATETIME,
  EndValidityDate DATETIME, Valid BOOLEAN, Manual BOOLEAN, CashState_InternalRef TEXT DEFAULT '');
CREATE TABLE ClientSaleOperation (CompanyCode TEXT, CashState_InternalRef TEXT, InternalRef INTEGER, AccountingDate DATETIME,
  OperationDate DATETIME, OperationType INTEGER, TransactionCode INTEGER, CashDeskCode TEXT, CashDeskModelCode TEXT, UserCode TEXT,
  Amount REAL, Difference REAL, CurrencyAmount REAL, Deposit REAL, RateTax REAL, TaxAmount REAL, MainCurrencyCode TEXT,
  CurrencyCode TEXT, PaymentTypeCode TEXT, TicketCompanyCode TEXT, TicketCode TEXT, TicketMinUnit INTEGER, TicketLabel TEXT,
  TicketPrice REAL, TicketQuantity INTEGER, TicketUsage INTEGER, NumFirstTicket INTEGER, NumControlTicket INTEGER,
  StartValidityDate DATETIME, EndValidityDate DATETIME, PriceGroupCompanyCode TEXT, PriceGroupCode TEXT,
  ContractCustomerCompanyCode TEXT, ContractCustomerCode TEXT, Voucher TEXT, ClientCompanyCode TEXT, ClientCode TEXT,
  OrderCompanyCode TEXT, OrderCode TEXT, MSaleOperation_CompanyCode TEXT, MSaleOperation_CashStateRef TEXT,
  MSaleOperation_InternalRef INTEGER, PRIMARY KEY (CompanyCode, CashState_InternalRef, InternalRef));
CREATE TABLE ClientPaymentOperation AS SELECT * FROM ClientSaleOperation WHERE 0;
CREATE TABLE ClientSaleMoreInfo (ClientSaleOperation_CompanyCode TEXT, ClientSaleOperation_CashStateRef TEXT,
  ClientSaleOperation_InternalRef INTEGER, MoreInfoCompanyCode TEXT, MoreInfoCode TEXT, InternalRef INTEGER, Info TEXT,
  Quantity INTEGER, NumOrder INTEGER);
CREATE TABLE ClientPaymentMoreInfo (ClientPaymentOperation_CompanyCode TEXT, ClientPaymentOperation_CashStateRef TEXT,
  ClientPaymentOperation_InternalRef INTEGER, MoreInfoCompanyCode TEXT, MoreInfoCode TEXT, InternalRef INTEGER, Info TEXT);
