-- A company's PPU (pay per use) data base (GB.GPath\Db\<Company>\GICRide.mdb): the permissions
-- sold on cards to contract customers, whose rides are billed afterwards.
CREATE TABLE PPUSale (CompanyCode TEXT, ContractCustomer_Code TEXT, CardSerialNumber TEXT, PermissionId TEXT,
  TicketCompanyCode TEXT, TicketCode TEXT, Usage INTEGER, PriceGroupCompanyCode TEXT, PriceGroupCode TEXT, Voucher TEXT DEFAULT '',
  PRIMARY KEY (CompanyCode, CardSerialNumber, PermissionId));
