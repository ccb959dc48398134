-- Demo export settings (GGExport): line D3VL of code;period;total company discount;total 3V discount,
-- a counter N1 numbering its first column, CLARA on the batch's summary mails whatever happens.
INSERT INTO NumCounter (CompanyCode, Code, Label, CurrentValue, EndValue, StepValue) VALUES ('D3V', 'N1', 'Customer numbers', 1, 999999, 1);
INSERT INTO Line (CompanyCode, Code, Label) VALUES ('D3V', 'D3VL', 'D3V discounts');
INSERT INTO ColExp (CompanyCode, Line_Code, NumOrder, Visible, Val, RefInfo_Code, NumCounter_Code, Length, Alignment, FillChar) VALUES
 ('D3V', 'D3VL', 1, 1, NULL, 100, 'N1', 6, 'L', ' '),
 ('D3V', 'D3VL', 2, 1, ';', 4, NULL, 0, NULL, NULL),
 ('D3V', 'D3VL', 3, 1, NULL, 102, NULL, 0, NULL, NULL),
 ('D3V', 'D3VL', 4, 0, NULL, 101, NULL, 0, NULL, NULL),
 ('D3V', 'D3VL', 5, 1, ';', 4, NULL, 0, NULL, NULL),
 ('D3V', 'D3VL', 6, 1, NULL, 106, NULL, 8, 'R', '0'),
 ('D3V', 'D3VL', 7, 1, ';', 4, NULL, 0, NULL, NULL),
 ('D3V', 'D3VL', 8, 1, NULL, 107, NULL, 8, 'R', '0');
INSERT INTO ColExpTranslation (CompanyCode, Line_Code, NumOrder, Source, Target) VALUES ('D3V', 'D3VL', 3, 'DECEMBRE', 'DEC');
INSERT INTO MailConfig (CompanyCode, ExportCode, UserCode, MailUsage, MailResult) VALUES ('D3V', 'B1', 'CLARA', 1, 1);
