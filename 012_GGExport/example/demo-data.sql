-- Demo main data (GData): company D3V mailing through the stand-in SMTP receiver on 127.0.0.1:2525,
-- its cashiers with export mail alerts, two contract customers (C001 has a follow-up sheet), a calendar.
INSERT INTO Company (Code, Mail, MailServerName, MailServerPort, MailSSL) VALUES ('D3V', 'export@d3v.test', '127.0.0.1', 2525, 0);
INSERT INTO Cashier (CompanyCode, Code, Mail, ExportMailAlert) VALUES
 ('D3V', 'ANNE', 'anne@d3v.test', 1), ('D3V', 'BOB', 'bob@d3v.test', 3), ('D3V', 'CLARA', 'clara@d3v.test', NULL);
INSERT INTO ContractCustomer (CompanyCode, Code, Name) VALUES ('D3V', 'C001', 'Alpine Works'), ('D3V', 'C002', 'Valley Bank');
INSERT INTO CalendarPeriod (Calendar_CompanyCode, Calendar_Code, StartDate, EndDate, PeriodType_Code) VALUES
 ('D3V', 'S24', '2025-01-01 00:00:00', '2025-01-31 00:00:00', 'JANVIER'),
 ('D3V', 'S24', '2024-12-01 00:00:00', '2024-12-31 00:00:00', 'DECEMBRE'),
 ('D3V', 'S24', '2025-05-01 00:00:00', '2025-05-31 00:00:00', 'MAI');
