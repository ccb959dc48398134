-- Main data base: the tables 013_GReportClient's client, follow-up and list jobs read (through GData/GGCLient).
CREATE TABLE Company (Code, Name);
CREATE TABLE TCurrency (Code, Label, CodeAlpha, CFormat, WithBlank, SymbolFirst, Rate, CurrencyType);
CREATE TABLE Client (CompanyCode, Code, Name, Surname, BirthDate, Address1, Address2, Address3, Address4, PostCode, Town,
  ContractCustomer_Code, ContractCustomer_CompanyCode, ClientType, Country_ListCode, Nationality_ListCode, Identity_ListCode,
  Heading_ListCode, TelephonNumber, MobilNumber, FaxNumber, Mail, Comment, CExternalRef, NPAI);
CREATE TABLE Family (CompanyCode, Code, Label, FamilyType_ListCode, FExternalRef, Mailing, Member_CompanyCode, FamilyChef, FamilyLink_ListCode);
CREATE TABLE PaymentType (Code, Label, DisplayOrder);
CREATE TABLE InfoListItem (CompanyCode, InfoList_Code, Code, Label);
CREATE TABLE tmpInfoLabel (CompanyCode, InfoList_Code, Code, Label, InfoType);
CREATE TABLE CurrentOrder (CompanyCode, Code, Client_Code, OrderDate, TotalAmount, Comment, ExternalRef, InternalStatus);
CREATE TABLE EditOrder (CompanyCode, Code, Client_Code, OrderDate, TotalAmount, Comment, ExternalRef, InternalStatus);
CREATE TABLE CurrentPaymentOrder (CompanyCode, Code, Client_Code, PaymentDate, CurrencyAmount, Comment, ExternalRef, InternalStatus);
CREATE TABLE EncashPaymentOrder (CompanyCode, Code, Client_Code, PaymentDate, CurrencyAmount, Comment, ExternalRef, InternalStatus);
