-- The example's company in the main data base: settings, a contract customer and its ticket group.
INSERT INTO Config (CompanyCode, FrenchFiscalRule, UseControlTicketNumber, TermPayment_Code) VALUES ('C1', 1, 0, 'TERM');
INSERT INTO Company (Code, Name, Rights) VALUES ('C1', 'Demo', 'SCRMClientManagement');
INSERT INTO CConfig (CompanyCode, SaleHisto, IdClient) VALUES ('C1', 1, 0);
INSERT INTO ContractCustomer (CompanyCode, Code, Name, Contract_CompanyCode, Contract_Code) VALUES ('C1', 'K1', 'Hotel', 'C1', 'CT1');
INSERT INTO GroupTicket (CompanyCode, Group_Type, Group_Code, Ticket_Code, Ticket_MinUnit) VALUES ('C1', 'GROUPTICKET', 'G1', 'DAY', 1);
INSERT INTO BlockContract (CompanyCode, Code, Group_CompanyCode, Group_Code, Group_Type) VALUES ('C1', 'CT1', 'C1', 'G1', 'GROUPTICKET');
INSERT INTO CommContract (CompanyCode, Code, StartCommDate) VALUES ('C1', 'CT1', '2025-01-01');
INSERT INTO Client (CompanyCode, Code, Name) VALUES ('C1', 'CL1', 'Smith');
INSERT INTO ContractPriceGroup (CompanyCode, Contract_Code, PriceGroup_Code, PGType) VALUES ('C1', 'CT1', 'ADULT', 1);
