-- Demo rows of the main data base for 003_DALTALIN's example and tests: company C1 sells the DTA product P1 of
-- catalogue CAT1 (contractor 4711 in DALTALIN.db) as ticket SKI (a key card pass, not printed), usage 1, consumer category AD, price category PC1,
-- and BOOT, a rental outside the access control.
INSERT INTO Config (CompanyCode, StartDate, EndDate) VALUES ('C1', '2000-01-01', '2099-04-30');
INSERT INTO Company (Code, Name, PriceGroup_CompanyCode, PriceGroup_Code) VALUES ('C1', 'Demo company', 'C1', 'PG1');
INSERT INTO CustomerType (CompanyCode, Code, Label, ExternalRef) VALUES ('C1', 'AD', 'Adult', 'CAT1-AD');
INSERT INTO PriceGroup (CompanyCode, Code, Label, ExternalRef) VALUES ('C1', 'PG1', 'Winter', 'CAT1-PC1');
INSERT INTO Ticket (CompanyCode, Code, MinUnit, Label, CustomerType_CompanyCode, CustomerType_Code, ExternalRef, Printable)
  VALUES ('C1', 'SKI', 1, 'Day', 'C1', 'AD', 'CAT1-P1', 0), ('C1', 'BOOT', 1, 'Boots', 'C1', 'AD', '', 1);
INSERT INTO ParamTicket (PriceGroup_CompanyCode, PriceGroup_Code, Ticket_CompanyCode, Ticket_Code, Ticket_MinUnit, ExternalRef)
  VALUES ('C1', 'PG1', 'C1', 'SKI', 1, 'CAT1-P1'), ('C1', 'PG1', 'C1', 'BOOT', 1, '');
INSERT INTO TGroup (CompanyCode, Code, Label, ExternalRef) VALUES ('C1', 'DTA', 'Controlled', 'C1-Artificial Controlled Group');
INSERT INTO GroupTicket (CompanyCode, Group_CompanyCode, Group_Code, Ticket_CompanyCode, Ticket_Code, Ticket_MinUnit)
  VALUES ('C1', 'C1', 'DTA', 'C1', 'SKI', 1);
