-- Sample rows for the report client's example and tests, on a main data base made from lib/GData/GData.sql.
INSERT INTO Company(Code, Name) VALUES('C1', 'Snow Co');
INSERT INTO TCurrency (Code, Label, CodeAlpha, Format, WithBlank, SymbolFirst, Rate, CurrencyType) VALUES('EUR', 'Euro', 'EUR', '#,##0.00', 1, 0, 1, 1), ('CHF', 'Franc', 'CHF', '0.00', 1, 1, 0.5, 2), ('USD', 'Dollar', 'USD', '0.00', 0, 1, 0.8, 0);
INSERT INTO PaymentType (Code, Label, DisplayOrder) VALUES('CB', 'Card', 1), ('CA', 'Cash', 2);
INSERT INTO Client(CompanyCode, Code, Name, Surname, ClientType, Town, Country_ListCode) VALUES('C1', 'K1', 'Doe', 'Ann', 'P', 'Ville', 'FR'), ('C1', 'K2', 'Roe', 'Bob', 'E', 'Bourg', NULL);
INSERT INTO tmpInfoLabel VALUES('C1', 'CTRY', 'FR', 'France', 1);
INSERT INTO Family(CompanyCode, Code, Label) VALUES('C1', 'F1', 'Doe family');
INSERT INTO Member VALUES('C1', 'K1', 'F1');
INSERT INTO BadgeHisto(CompanyCode, Client_Code, NumBadge, Valid) VALUES('C1', 'K1', 'B-100', 1);
INSERT INTO CurrentOrder(CompanyCode, Code, Client_Code, OrderDate, TotalAmount, InternalStatus, Status_ListCode, ExpectedSaleDate, InsertDate, SendToHome)
  VALUES('C1', 'O1', 'K1', '2024-01-05 00:00:00', 120, 0, 'NEW', '2024-01-10 00:00:00', '2024-01-05 00:00:00', 0);
INSERT INTO EditOrder(CompanyCode, Code, Client_Code, OrderDate, TotalAmount, InternalStatus) VALUES('C1', 'O0', 'K1', '2023-12-01 00:00:00', 50, 4);
INSERT INTO SOCurrentOrder VALUES('C1', 'O1', 'K1', 1, 'C1', 'DAY', 'Day pass', 1, 1, 'PG1', 3, 40, 120, 7.7, 0, '2024-01-10 00:00:00');
INSERT INTO CurrentPaymentOrder(CompanyCode, Code, Client_Code, PaymentDate, CurrencyAmount, InternalStatus, PaymentTypeCode, CurrencyCode, Amount, Difference, EndValidityDate, InsertDate, MainCurrencyCode)
  VALUES('C1', 'P2', 'K2', '2024-01-08 00:00:00', 50, 0, 'CB', 'USD', 40, 0, '2024-03-01 00:00:00', '2024-01-08 00:00:00', 'EUR');
INSERT INTO EncashPaymentOrder(CompanyCode, Code, Client_Code, PaymentDate, CurrencyAmount, InternalStatus, PaymentTypeCode, CurrencyCode, Amount, Difference, EncashDate)
  VALUES('C1', 'P1', 'K1', '2024-01-06 00:00:00', 100, 4, 'CA', 'EUR', 100, 0, '2024-01-07 00:00:00');
INSERT INTO ClientPaymentOperation(CompanyCode, ClientCompanyCode, ClientCode, PaymentTypeCode, CurrencyCode,
  CurrencyAmount, Amount, Difference, OperationDate, AccountingDate, ContractCustomerCode, Voucher) VALUES('C1', 'C1', 'K1', 'CB', 'EUR', 80, 80, 0, '2024-01-05 10:00:00', '2024-01-05 00:00:00', NULL, NULL),
  ('C1', 'C1', 'K2', 'CA', 'USD', 50, 40, 0.5, '2024-01-09 11:00:00', '2024-01-09 00:00:00', NULL, NULL),
  ('C1', 'C1', 'K1', 'CB', 'EUR', 20, 20, 0, '2024-02-01 09:00:00', '2024-02-01 00:00:00', NULL, NULL);
INSERT INTO Ticket (CompanyCode, Code, MinUnit, Label, ProductType_CompanyCode, ProductType_Code, CustomerType_CompanyCode, CustomerType_Code, Unit_CompanyCode, Unit_Code) VALUES('C1', 'DAY', '1', 'Day pass', 'C1', 'SKI', 'C1', 'AD', 'C1', 'D1');
INSERT INTO ProductType (CompanyCode, Code, Label) VALUES('C1', 'SKI', 'Ski');
INSERT INTO CustomerType (CompanyCode, Code, Label) VALUES('C1', 'AD', 'Adult');
INSERT INTO Unit VALUES('C1', 'D1', 'One day');
INSERT INTO PriceGroup (CompanyCode, Code, Label) VALUES('C1', 'PG1', 'Public');
INSERT INTO ClientSaleOperation(CompanyCode, InternalRef, CashState_InternalRef, TransactionCode, OperationType, ClientCode,
  AccountingDate, TicketCompanyCode, TicketCode, TicketLabel, TicketMinUnit, TicketUsage, TicketQuantity, TicketPrice, Amount,
  PriceGroupCode, RateTax, ContractCustomerCode, Voucher) VALUES('C1', 'S1', 'CS1', 'T1', 1, 'K1', '2024-01-05 00:00:00', 'C1', 'DAY', 'Day pass', 1, 1, 2, 40, 80, 'PG1', 7.7, NULL, NULL),
  ('C1', 'S2', 'CS1', 'T2', 1, 'K2', '2024-01-09 00:00:00', 'C1', 'DAY', 'Day pass', 1, 1, 1, 40, 40, 'PG1', 7.7, NULL, NULL);
INSERT INTO ClientSaleMoreInfo(ClientSaleOperation_CompanyCode, ClientSaleOperation_CashStateRef,
  ClientSaleOperation_InternalRef, MoreInfoCode, NumOrder, Info, Quantity) VALUES('C1', 'CS1', 'S1', 'LMCRD', 1, 'B-100', 1), ('C1', 'CS1', 'S1', 'CTNUM', 1, 'B-100', 2), ('C1', 'CS1', 'S1', 'LCARD', 1, 'L-1', 2);
INSERT INTO MileHisto VALUES('C1', 'K1', 'T1', 'S1', 'CS1', '2024-01-05 00:00:00', 'Day pass', 120);
INSERT INTO Period VALUES('C1', 3, 'CAL', 'JAN', '2024-01-01 00:00:00', '2024-01-31 23:59:59');
INSERT INTO PeriodType VALUES('C1', 3, 'CAL', 'JAN', 'January');
