-- Messages of the DTA access control (003_DALTALIN); domain 0: GMPermission, domain 1: GMRide (access info of a ride).
INSERT INTO Message (Domain, Code, Language, Text) VALUES (0, 0, '', 'Unknown product');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (0, 1, '', 'Not implemented');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (0, 2, '', 'Error while reading the permissions');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (0, 3, '', 'Remaining time: {0} h');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (0, 4, '', 'Remaining time: {0} min');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (0, 5, '', 'Remaining points: {0}');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (1, 0, '', 'Granted');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (1, 1, '', 'Granted, no entry');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (1, 2, '', 'Denied');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (1, 3, '', 'Blocked');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (1, 4, '', 'Manual');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (1, 5, '', 'Open');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (1, 6, '', 'Free passage');
INSERT INTO Message (Domain, Code, Language, Text) VALUES (1, 7, '', 'Forced');
