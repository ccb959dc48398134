-- Rows of the message data base of 013_GReportClient (GBasic.GMMessage makes GReportClient.mdb from its schema and this file).
-- Domain 12: the mailing list's column labels (MailingClient table and MailingClient.csv).
INSERT INTO Message (Domain, Code, Text) VALUES (12, 0, 'The mailing table can''t be made'), (12, 1, 'Name'), (12, 2, 'Surname'),
  (12, 3, 'Birth date'), (12, 4, 'Address 1'), (12, 5, 'Address 2'), (12, 6, 'Address 3'), (12, 7, 'Post code'), (12, 8, 'Town'),
  (12, 9, 'Country code'), (12, 10, 'Country'), (12, 11, 'Nationality code'), (12, 12, 'Nationality'), (12, 13, 'Telephone'),
  (12, 14, 'Fax'), (12, 15, 'Mail'), (12, 16, 'Identity code'), (12, 17, 'Identity'), (12, 18, 'Identity number'),
  (12, 19, 'Comment'), (12, 20, 'Heading code'), (12, 21, 'Heading'), (12, 22, 'Address 4'), (12, 23, 'Mobile');
