-- A small catalogue in the data model (as the import writes it) for the tests and for a try.
INSERT INTO ProductType (CompanyCode, Code, Label) VALUES ('SKI','SKI','Ski pass'), ('SKI','OPT','Options');
INSERT INTO CustomerType (CompanyCode, Code, Label) VALUES ('SKI','AD','Adult'), ('SKI','CH','Child');
INSERT INTO Validity (CompanyCode, Code, Usage, Label) VALUES ('SKI','D',1,'Day');
INSERT INTO Tax (CompanyCode, Code, Label, Rate) VALUES ('SKI','V20','TVA',20);
INSERT INTO PriceGroup (CompanyCode, Code, Label) VALUES ('SKI','PUB','Public'), ('SKI','PL','Pay later');
INSERT INTO Ticket (CompanyCode, Code, Label, ProductType_Code, CustomerType_Code, Unit_Code, TaxCode, Printable) VALUES ('SKI','DAY','Adult day','SKI','AD','D','V20',1),
 ('SKI','CHD','Child day','SKI','CH','D','V20',1), ('SKI','SEA','Season','SKI','AD','D','V20',1), ('SKI','INS','Insurance','OPT','AD','D',NULL,0),
 ('SKI','OLD','Last season','OPT','CH','D','V20',1), ('SKI','PLT','Pay later','SKI','AD','D',NULL,0);
INSERT INTO TicketSale (CompanyCode, Ticket_Code, WithPhoto, EndSale) VALUES ('SKI','SEA',1,NULL), ('SKI','OLD',0,'2000-01-01');
INSERT INTO Price (CompanyCode, Ticket_Code, Usage, PriceGroup_Code, StartDate, EndDate, Price) VALUES ('SKI','DAY',1,'PUB','2000-01-01','2099-12-31',45), ('SKI','DAY',2,'PUB','2000-01-01','2099-12-31',80),
 ('SKI','CHD',1,'PUB','2000-01-01','2029-12-31',30), ('SKI','SEA',1,'PUB',NULL,NULL,300), ('SKI','INS',1,'PUB',NULL,NULL,2.5),
 ('SKI','OLD',1,'PUB',NULL,NULL,10), ('SKI','PLT',1,'PL',NULL,NULL,0);
INSERT INTO LinkTicket VALUES ('SKI','DAY',1,'INS',1,2,1);
INSERT INTO Notification VALUES (1,'Info','2000-01-01','2099-12-31','Snow','Fresh snow'), (2,'Warning','2000-01-01','2000-01-02','Old','Gone');
INSERT INTO Reservation VALUES ('R1','DAY',2,'PUB',2,'2030-01-05','Martin','Anne','1990-04-01',0);
