-- The example's company in the main data base: settings, a contract customer and its ticket group.
INSERT INTO Config (CompanyCode, FrenchFiscalRule, UseControlTicketNumber, TermPayment_Code) VALUES ('C1', 1, 0, 'TERM');
INSERT INTO Company (Code, Name, Rights) VALUES ('C1', 'Demo', 'SCRMClientManagement');
INSERT INTO CConfig (CompanyCode, SaleHisto, IdClient) VALUES ('C1', 1, 0);
INSERT INTO ContractCustomer (CompanyCode, Code, Name, Contract_CompanyCode, Contract_Code) VALUES ('C1', 'K1', 'Hotel', 'C1', 'CT1');
INSERT INTO GroupTicket (CompanyCode, Group_Type, Group_Code, Ticket_Code, Ticket_MinUnit) VALUES ('C1', 'GROUPTICKET', 'G1', 'DAY', 1);
