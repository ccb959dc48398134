-- Report work data base of 013_GReportClient (the work tables its reports fill; MailingClient is made by the code).
CREATE TABLE Client (CompanyCode, Code, Name, Surname, Address1, Address2, Address3, Address4, PostCode, Town, ContractCustomer_Code, ContractCustomer_CompanyCode, ClientType, Country_ListCode, CExternalRef, NPAI);
CREATE TABLE Family (CompanyCode, Code, Label, FamilyType_ListCode, FExternalRef, Mailing, Member_CompanyCode, FamilyChef, FamilyLink_ListCode);
CREATE TABLE TMP_Periods (StartDate, EndDate, Label);
CREATE TABLE TMP_ReportFilter (FName, FValue);
CREATE TABLE ClientFollowup (CompanyCode, Code, ClientCode, ClientName, ODate, Amount, Comment, ExternalRef, Status, OType);
CREATE TABLE MileHisto (CompanyCode, Ticket, PriceGroupCode, Label, Quantity, Price, EuroPrice, Amount, EuroAmount, Valid, Col1, Col2, Col3, Col4, Col5, Col6, PeriodStartDate, PeriodEndDate, PeriodLabel, MilesQuantity);
CREATE TABLE OrderHisto (CompanyCode, OrderCode, Status, Ticket, PriceGroupCode, Label, Quantity, Price, EuroPrice, Amount, EuroAmount, Valid, Col1, Col2, Col3, Col4, Col5, Col6, PeriodStartDate, PeriodEndDate, PeriodLabel);
CREATE TABLE OrderList (CompanyCode, OrderCode, OrderDate, ClientCode, ClientName, StatusLabel, SourceLabel, SaleDate, CashdeskModelCode, CashdeskModelLabel, CashdeskCode, CashdeskLabel, SendToHome, Address1, Address2, Address3, PostCode, Town, CountryLabel, EditionDate, InsertDate, CancelDate, CancelReasonLabel, ExternalRef, Comment, Amount);
CREATE TABLE SOOrderList (CompanyCode, InternalRef, OrderCode, TicketCode, TicketLabel, Quantity, TicketPrice, Amount, TaxRate, PriceGroupCode, StartValidityDate);
CREATE TABLE PaymentHisto (PaymentTypeCode, Label, OrderPaymentType, NbOperation, Amount, EuroAmount, Difference, OperationDate, CurrencyAmount, CurrencyFormat, CurrencyCodeAlpha, Col1, Col2, Col3, Col4, Col5, Col6, PeriodStartDate, PeriodEndDate, PeriodLabel);
CREATE TABLE PaymentOrderHisto (CompanyCode, PaymentOrderCode, Status, PaymentDate, PaymentTypeCode, Label, OrderPaymentType, NbOperation, Amount, EuroAmount, Difference, EndValidityDate, EncashDate, CurrencyAmount, CurrencyFormat, CurrencyCodeAlpha, Col1, Col2, Col3, Col4, Col5, Col6, PeriodStartDate, PeriodEndDate, PeriodLabel);
CREATE TABLE PaymentOrderList (CompanyCode, PaymentCode, PaymentDate, ClientCode, ClientName, PaymentType, MainCurrency, Amount, CurrencyLabel, CurrencyAmount, EndValidityDate, InsertDate, EncashDate, CancelDate, CancelReasonLabel, ExternalRef, Comment);
CREATE TABLE SaleHisto (CompanyCode, Ticket, PriceGroupCode, Label, Quantity, Price, EuroPrice, Amount, EuroAmount, Valid, Col1, Col2, Col3, Col4, Col5, Col6, PeriodStartDate, PeriodEndDate, PeriodLabel);
