-- The shift's sale data base: till sessions and what was done in them.
CREATE TABLE SCashState (CompanyCode TEXT, InternalRef TEXT, UserCode TEXT, CashDeskCode TEXT, CashDeskModelCode TEXT,
  PositionNumber INTEGER, CreationDate DATETIME, AccountingDate DATETIME, NumFirstTicket INTEGER DEFAULT 0, NumLastTicket INTEGER DEFAULT 0,
  StartCash REAL DEFAULT 0, StartCashCurrency TEXT DEFAULT '', StartCashRemark TEXT DEFAULT '', Status INTEGER DEFAULT 0,
  FirstAdjustTransaction INTEGER DEFAULT 0, Signature TEXT DEFAULT '', PRIMARY KEY (CompanyCode, InternalRef));
CREATE TABLE SOperation (CompanyCode TEXT, SCashState_InternalRef TEXT, InternalRef INTEGER, MainInternalRef INTEGER DEFAULT 0,
  PaymentInternalRef INTEGER DEFAULT 0, TransactionCode INTEGER DEFAULT 0, OperationType INTEGER, OperationDate DATETIME,
  CashDeskCode TEXT, CashDeskModelCode TEXT, UserCode TEXT, Quantity INTEGER DEFAULT 0, Amount REAL DEFAULT 0,
  Difference REAL DEFAULT 0, CurrencyAmount REAL DEFAULT 0, TaxRate REAL DEFAULT 0, DiscountRate REAL DEFAULT 0, Deposit REAL DEFAULT 0,
  MainCurrencyCode TEXT DEFAULT '', CurrencyCode TEXT DEFAULT '', PaymentTypeCode TEXT DEFAULT '', TicketCompanyCode TEXT DEFAULT '',
  TicketCode TEXT DEFAULT '', TicketMinUnit INTEGER DEFAULT 0, TicketLabel TEXT DEFAULT '', TicketPrice REAL DEFAULT 0,
  CurrencyTicketPrice REAL DEFAULT 0, Usage INTEGER DEFAULT 0, NumberOfUnit INTEGER DEFAULT 0, NumFirstTicket INTEGER DEFAULT 0,
  NumControlTicket INTEGER DEFAULT 0, RealNumberOfPrinted INTEGER DEFAULT 0, RealNumberOfDuplicate INTEGER DEFAULT 0,
  StartValidityDate DATETIME, EndValidityDate DATETIME, PriceGroupCode TEXT DEFAULT '', ContractCustomerCode TEXT DEFAULT '',
  Voucher TEXT DEFAULT '', ClientCompanyCode TEXT DEFAULT '', ClientCode TEXT DEFAULT '', OrderCompanyCode TEXT DEFAULT '',
  OrderCode TEXT DEFAULT '', ExternalRef TEXT DEFAULT '', IsAlreadyStored BOOLEAN DEFAULT 0,
  PRIMARY KEY (CompanyCode, SCashState_InternalRef, InternalRef));
CREATE TABLE SSaleMoreInfo (CompanyCode TEXT, SCashState_InternalRef TEXT, SOperation_InternalRef INTEGER, Code TEXT,
  InternalRef INTEGER, Info TEXT, Quantity INTEGER DEFAULT 1, NumOrder INTEGER DEFAULT 0, Store BOOLEAN DEFAULT 1);
CREATE TABLE SPaymentMoreInfo (CompanyCode TEXT, SCashState_InternalRef TEXT, SOperation_InternalRef INTEGER, Code TEXT,
  InternalRef INTEGER, Info TEXT);
CREATE TABLE SSaleSupport (CompanyCode TEXT, SCashState_InternalRef TEXT, SOperation_InternalRef INTEGER, SupportCode TEXT,
  PaperCode TEXT, NumOrder INTEGER, PaperSource INTEGER DEFAULT 0, Quantity INTEGER DEFAULT 1, RealQuantityUsed INTEGER DEFAULT 1);
CREATE TABLE SError (CompanyCode TEXT, SCashState_InternalRef TEXT, InternalRef INTEGER, ErrorInternalRef INTEGER,
  ErrorDate DATETIME, Label TEXT, TransactionCode INTEGER, TicketNumber INTEGER, Source INTEGER, PrinterCode INTEGER,
  PrinterTypeCode INTEGER, PrinterLabel TEXT, ErrorCode INTEGER);
CREATE TABLE SStock (CompanyCode TEXT, SCashState_InternalRef TEXT, PaperCompanyCode TEXT, PaperCode TEXT, InternalRef INTEGER,
  StartNum INTEGER, EndNum INTEGER, Quantity INTEGER, NoPrintedPaperQty INTEGER DEFAULT 0, NPPQRemark TEXT DEFAULT '');
CREATE TABLE SPaperManagement (CompanyCode TEXT, SCashState_InternalRef TEXT, PaperCompanyCode TEXT, PaperCode TEXT,
  InternalRef INTEGER, StartNum INTEGER, EndNum INTEGER, Quantity INTEGER);
CREATE TABLE SCreditTemposki (CompanyCode TEXT, SCashState_InternalRef TEXT, InternalRef INTEGER, TransactionCode INTEGER,
  OperationDate DATETIME, CardNumber INTEGER, BarCode TEXT, Credit REAL);
CREATE TABLE SRecycledKeycard (CompanyCode TEXT, SCashState_InternalRef TEXT, InternalRef INTEGER, SerialNumber TEXT,
  RecycledDate DATETIME);
-- 005 (ride shift maker): the operation's label and its amount as text.
ALTER TABLE SOperation ADD COLUMN Label TEXT DEFAULT '';
ALTER TABLE SOperation ADD COLUMN Amountlabel TEXT DEFAULT '';
