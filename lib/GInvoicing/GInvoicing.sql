-- The invoicing data base (GB.GPath\Db\GInvoicing.mdb): invoices, the rides billed against them,
-- and where the ride shift maker stopped per contract customer.
CREATE TABLE Invoice (CompanyCode TEXT, Code TEXT, Adjustment BOOLEAN, AdjustmentAmount REAL, Comment TEXT,
  ContractCustomer_CompanyCode TEXT, ContractCustomer_Code TEXT, ContractDiscount REAL, CreationDate DATETIME,
  CreditAmount REAL, CreditAmountRest REAL, CurrencyCode TEXT, DetailAmount REAL, DetailPresentation INTEGER, EDComment TEXT,
  Edit BOOLEAN, EndDate DATETIME, ExternalRef TEXT, ExtraDiscount REAL, Group_CompanyCode TEXT, Group_Code TEXT, Group_Type TEXT,
  IDateMode INTEGER, InformationAmount REAL, InvoiceAmount REAL, InvoiceAmountTotal REAL, Irrecoverable BOOLEAN,
  IrrecoverableDate DATETIME, IsAlreadySent BOOLEAN, IType INTEGER, LimitVoucher BOOLEAN, MoreInfo BOOLEAN, PartialPayment REAL,
  PaymentAmountRest REAL, PaymentAmountTotal REAL, PaymentDate DATETIME, PPComment TEXT, PriceGroup BOOLEAN, Rollup INTEGER,
  SaleAmount REAL, SalePayDetailAmount REAL, SaveSaleAmount BOOLEAN, StartDate DATETIME, Status INTEGER, TaxAmount REAL,
  TaxInformationAmount REAL, TermPayDetailAmount REAL, TotalsPresentation INTEGER, ValidationDate DATETIME,
  PRIMARY KEY (CompanyCode, Code));
CREATE TABLE InvoiceRide (CompanyCode TEXT, Invoice_Code TEXT, InvoiceDetail_Num INTEGER, PermissionId TEXT, RideDate DATETIME,
  SerialNumber TEXT, FOREIGN KEY (CompanyCode, Invoice_Code) REFERENCES Invoice (CompanyCode, Code));
CREATE TABLE ShiftMakerFollowUp (CompanyCode TEXT, ContractCustomer_Code TEXT, LastShiftDate DATETIME,
  PRIMARY KEY (CompanyCode, ContractCustomer_Code));
