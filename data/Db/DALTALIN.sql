-- Data base of the DTA access control (003_DALTALIN): service settings, contractors, catalogue attributes, last notification call.
-- BaseServiceURL points at the DTA stand-in (stubs/DtaServices behind stubs/SoapHost on this machine); EncodingMode 1 = BarCodeCard.
CREATE TABLE Config (ShortName TEXT, UserName TEXT, Password TEXT, BaseServiceURL TEXT, EncodingMode INTEGER, PointOfSaleName TEXT, WorkingClient TEXT, UseOCC INTEGER);
INSERT INTO Config VALUES ('DEMO', 'cashier', 'secret', 'http://127.0.0.1:8733', 1, 'POS1', 'G7', 0);
CREATE TABLE ContractorCatalogue (CompanyCode TEXT, ContractorId TEXT, CatalogId TEXT, Name TEXT, SaleEnabled INTEGER, CatalogVersion TEXT);
INSERT INTO ContractorCatalogue VALUES ('C1', '4711', 'CAT1', 'Demo lifts', 1, '1');
CREATE TABLE TicketAttributes (CatalogId TEXT, ProductId TEXT, ConsumerId TEXT, PriceCatId TEXT, PKey TEXT, AttributeTypeId TEXT, StrValue TEXT, PType INTEGER);
CREATE TABLE Notification (ShortName TEXT, UserName TEXT, Password TEXT, ConfigurationServiceURL TEXT, LastCall DATETIME);
INSERT INTO Notification (LastCall) VALUES ('2000-01-01 00:00:00');
