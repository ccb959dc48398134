-- Messages of the printer driver GDrvWinPrinter; domain 0 (EConfigTest): the captions of frmConfigureAndTest.
INSERT INTO Message (Domain, Code, Language, Text) VALUES (0, 1, '', 'Printer: configure and test');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (0, 2, '', 'Test text');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (0, 3, '', 'Print a test page');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (0, 4, '', 'Close');
