-- Rows of the message data base of 013_GReportClient (GBasic.GMMessage makes GReportClient.mdb from its schema and this file).
-- Domain 12: the mailing list's column labels (MailingClient table and MailingClient.csv).
INSERT INTO Message (Domain, Code, Text) VALUES (12, 0, 'The mailing table can''t be made'), (12, 1, 'Name'), (12, 2, 'Surname'),
  (12, 3, 'Birth date'), (12, 4, 'Address 1'), (12, 5, 'Address 2'), (12, 6, 'Address 3'), (12, 7, 'Post code'), (12, 8, 'Town'),
  (12, 9, 'Country code'), (12, 10, 'Country'), (12, 11, 'Nationality code'), (12, 12, 'Nationality'), (12, 13, 'Telephone'),
  (12, 14, 'Fax'), (12, 15, 'Mail'), (12, 16, 'Identity code'), (12, 17, 'Identity'), (12, 18, 'Identity number'),
  (12, 19, 'Comment'), (12, 20, 'Heading code'), (12, 21, 'Heading'), (12, 22, 'Address 4'), (12, 23, 'Mobile');
-- Domain 1: Sale history (GReportSaleHisto): titles by grouping, headings, header and filter captions, Access refusals.
INSERT INTO Message (Domain, Code, Text) VALUES (1, 0, 'Sale history by time'), (1, 1, 'Sale history by product type'),
  (1, 2, 'Sale history by customer type'), (1, 3, 'Sale history by product and customer type'),
  (1, 4, 'Sale history by ticket'), (1, 5, 'Sale history by date'), (1, 6, 'Sale history by price group'),
  (1, 7, 'Sale history by contract customer'), (1, 8, 'Sale history by voucher'), (1, 9, 'Sale history by VAT rate'),
  (1, 10, 'Sale history by client code'), (1, 11, 'Sale history by client name'),
  (1, 12, 'Sale history by client surname'), (1, 13, 'Sale history by card number'),
  (1, 14, 'Sale history by client name and surname'), (1, 15, 'Sale history by client code, name and surname'),
  (1, 16, 'Sale history by client type'), (1, 17, 'Sale history by badge number'), (1, 18, 'then by time'),
  (1, 19, 'then by product type'), (1, 20, 'then by customer type'), (1, 21, 'then by product and customer type'),
  (1, 22, 'then by ticket'), (1, 23, 'then by date'), (1, 24, 'then by price group'),
  (1, 25, 'then by contract customer'), (1, 26, 'then by voucher'), (1, 27, 'then by VAT rate'),
  (1, 28, 'then by client code'), (1, 29, 'then by client name'), (1, 30, 'then by client surname'),
  (1, 31, 'then by card number'), (1, 32, 'then by client name and surname'),
  (1, 33, 'then by client code, name and surname'), (1, 34, 'then by client type'), (1, 35, 'then by badge number'),
  (1, 36, '(detail)'), (1, 37, 'Sale history'), (1, 38, 'Company'), (1, 39, 'Ticket'), (1, 40, 'Label'),
  (1, 41, 'Price'), (1, 42, 'Quantity'), (1, 43, 'Amount'), (1, 44, 'Total'), (1, 45, 'General total'),
  (1, 46, 'Price in'), (1, 47, 'Amount in'), (1, 48, 'Price group'), (1, 49, 'Printed on'), (1, 50, 'Company'),
  (1, 51, 'Client code'), (1, 52, 'Name'), (1, 53, 'Surname'), (1, 54, 'Client type'), (1, 55, 'Card'),
  (1, 56, 'Badge'), (1, 57, 'Ticket'), (1, 58, 'Price group'), (1, 59, 'Contract customer'), (1, 60, 'From'),
  (1, 61, 'To'), (1, 62, 'Calendar'), (1, 64, 'VAT rate'), (1, 65, 'Voucher'), (1, 66, 'Blocked'),
  (1, 67, 'Not affected'), (1, 68, 'Sale history by family code'), (1, 69, 'Sale history by family name'),
  (1, 70, 'then by family code'), (1, 71, 'then by family name'), (1, 72, 'No family report on an Access data base'),
  (1, 73, 'Unit'), (1, 74, 'Product type'), (1, 75, 'Customer type'), (1, 76, 'Validity'),
  (1, 77, 'No badge and card report on an Access data base');
-- Domain 2: Order list (GReportOrderList, list).
INSERT INTO Message (Domain, Code, Text) VALUES (2, 0, 'Printed on'), (2, 1, 'List of'), (2, 2, 'Date'), (2, 3, 'Code'),
  (2, 4, 'Amount'), (2, 5, 'Client'), (2, 6, 'Name'), (2, 7, 'Sale date'), (2, 8, 'Cash desk model'),
  (2, 9, 'External reference');
-- Domain 3: Order detail (GReportOrderList, detail).
INSERT INTO Message (Domain, Code, Text) VALUES (3, 1, 'Order'), (3, 2, 'Order'), (3, 3, 'Order date'),
  (3, 4, 'Client'), (3, 5, 'Recorded'), (3, 6, 'Edited'), (3, 7, 'Cancelled'), (3, 8, 'Reason'), (3, 9, 'Status'),
  (3, 10, 'Source'), (3, 11, 'Reference'), (3, 12, 'Comment'), (3, 13, 'Sale'), (3, 14, 'Cash desk model'),
  (3, 15, 'Send to home'), (3, 16, 'Address'), (3, 17, 'Yes'), (3, 18, 'No'), (3, 19, 'Start date'),
  (3, 20, 'Quantity'), (3, 21, 'Ticket'), (3, 22, 'Label'), (3, 23, 'Price group'), (3, 24, 'Ticket price'),
  (3, 25, 'Tax rate'), (3, 26, 'Amount'), (3, 27, 'Total excluding tax'), (3, 28, 'VAT'),
  (3, 29, 'Total including tax');
-- Domain 4: Payment order list (GReportPaymentOrderList, list).
INSERT INTO Message (Domain, Code, Text) VALUES (4, 0, 'Printed on'), (4, 1, 'List of'), (4, 2, 'Date'), (4, 3, 'Code'),
  (4, 4, 'Currency'), (4, 5, 'Client'), (4, 6, 'Name'), (4, 7, 'Payment type'), (4, 8, 'Reference'), (4, 9, 'Amount');
-- Domain 5: Payment order detail (GReportPaymentOrderList, detail).
INSERT INTO Message (Domain, Code, Text) VALUES (5, 1, 'Payment order'), (5, 2, 'Payment order'), (5, 3, 'Recorded'),
  (5, 4, 'Payment date'), (5, 5, 'End of validity'), (5, 6, 'Encashed'), (5, 7, 'Client'), (5, 8, 'Cancelled'),
  (5, 9, 'Reason'), (5, 10, 'Payment type'), (5, 12, 'Reference'), (5, 13, 'Comment'), (5, 14, 'Amount');
-- Domain 6: Client follow-up (GReportClientFollowup).
INSERT INTO Message (Domain, Code, Text) VALUES (6, 1, 'Client follow-up'), (6, 2, 'Date'), (6, 3, 'Label'),
  (6, 4, 'Debit'), (6, 5, 'Credit'), (6, 6, 'Total'), (6, 7, 'Balance'),
  (6, 8, 'Balance of edited orders and encashed payments');
-- Domain 7: Payment history header (GReportPaymentHisto).
INSERT INTO Message (Domain, Code, Text) VALUES (7, 0, 'Printed on'), (7, 1, 'Client code'), (7, 2, 'Name'),
  (7, 3, 'Surname'), (7, 4, 'Client type'), (7, 5, 'Payment type'), (7, 6, 'Contract customer'), (7, 7, 'From'),
  (7, 8, 'To'), (7, 9, 'Calendar'), (7, 11, 'Company');
-- Domain 8: Payment history (GReportPaymentHisto): titles, headings, status bar.
INSERT INTO Message (Domain, Code, Text) VALUES (8, 0, 'Payment history by accounting date'),
  (8, 1, 'Payment history by client code'), (8, 2, 'Payment history by client name'),
  (8, 3, 'Payment history by client surname'), (8, 4, 'Payment history by client name and surname'),
  (8, 5, 'Payment history by client code, name and surname'), (8, 6, 'Payment history by client type'),
  (8, 7, 'Payment history by contract customer'), (8, 8, 'Payment history by voucher'),
  (8, 9, 'Payment history by payment type'), (8, 10, 'Payment history by currency'), (8, 11, 'then by accounting date'),
  (8, 12, 'then by client code'), (8, 13, 'then by client name'), (8, 14, 'then by client surname'),
  (8, 15, 'then by client name and surname'), (8, 16, 'then by client code, name and surname'),
  (8, 17, 'then by client type'), (8, 18, 'then by contract customer'), (8, 19, 'then by voucher'),
  (8, 20, 'then by payment type'), (8, 21, 'then by currency'), (8, 22, '(detail)'), (8, 23, 'Payment history'),
  (8, 24, 'Operations'), (8, 25, 'Amount'), (8, 26, 'Total'), (8, 27, 'General total'), (8, 28, 'Amount in'),
  (8, 29, 'Amount in currency'), (8, 30, 'Payment type'), (8, 31, 'Operation date'), (8, 32, 'Difference'),
  (8, 33, 'Total turnover'), (8, 35, 'Reading the data base'), (8, 36, 'Building the report');
-- Domain 9: Order history (GReportOrderHisto).
INSERT INTO Message (Domain, Code, Text) VALUES (9, 0, 'Order history by time'),
  (9, 1, 'Order history by product type'), (9, 2, 'Order history by customer type'),
  (9, 3, 'Order history by product and customer type'), (9, 4, 'Order history by ticket'),
  (9, 5, 'Order history by date'), (9, 6, 'Order history by price group'), (9, 7, 'Order history by contract customer'),
  (9, 8, 'Order history by VAT rate'), (9, 9, 'Order history by client code'), (9, 10, 'Order history by client name'),
  (9, 11, 'Order history by client surname'), (9, 12, 'Order history by order'),
  (9, 13, 'Order history by client name and surname'), (9, 14, 'Order history by client code, name and surname'),
  (9, 15, 'Order history by client type'), (9, 20, 'then by time'), (9, 21, 'then by product type'),
  (9, 22, 'then by customer type'), (9, 23, 'then by product and customer type'), (9, 24, 'then by ticket'),
  (9, 25, 'then by date'), (9, 26, 'then by price group'), (9, 27, 'then by contract customer'),
  (9, 28, 'then by VAT rate'), (9, 29, 'then by client code'), (9, 30, 'then by client name'),
  (9, 31, 'then by client surname'), (9, 32, 'then by order'), (9, 33, 'then by client name and surname'),
  (9, 34, 'then by client code, name and surname'), (9, 35, 'then by client type'), (9, 40, '(detail)'),
  (9, 41, 'Order history'), (9, 42, 'Company'), (9, 43, 'Ticket'), (9, 44, 'Label'), (9, 45, 'Price'),
  (9, 46, 'Quantity'), (9, 47, 'Amount'), (9, 48, 'Total'), (9, 49, 'General total'), (9, 50, 'Price in'),
  (9, 51, 'Amount in'), (9, 52, 'Price group'), (9, 53, 'Printed on'), (9, 54, 'Company'), (9, 55, 'Client code'),
  (9, 56, 'Name'), (9, 57, 'Surname'), (9, 58, 'Client type'), (9, 59, 'Status'), (9, 60, 'Ticket'),
  (9, 61, 'Price group'), (9, 62, 'Contract customer'), (9, 63, 'From'), (9, 64, 'To'), (9, 65, 'Calendar'),
  (9, 67, 'VAT rate'), (9, 68, 'Order'), (9, 70, 'Current'), (9, 71, 'Edited'), (9, 72, 'Order'), (9, 73, 'Unit'),
  (9, 74, 'Product type'), (9, 75, 'Customer type'), (9, 76, 'Validity'), (9, 77, 'Partially produced');
-- Domain 10: Payment order history header (GReportPaymentOrderHisto).
INSERT INTO Message (Domain, Code, Text) VALUES (10, 0, 'Printed on'), (10, 1, 'Client code'), (10, 2, 'Name'),
  (10, 3, 'Surname'), (10, 4, 'Client type'), (10, 5, 'Payment type'), (10, 6, 'Contract customer'), (10, 7, 'From'),
  (10, 8, 'To'), (10, 9, 'Calendar'), (10, 11, 'Company'), (10, 12, 'Status');
-- Domain 11: Payment order history (GReportPaymentOrderHisto).
INSERT INTO Message (Domain, Code, Text) VALUES (11, 0, 'Payment order history by payment date'),
  (11, 1, 'Payment order history by client code'), (11, 2, 'Payment order history by client name'),
  (11, 3, 'Payment order history by client surname'), (11, 4, 'Payment order history by client name and surname'),
  (11, 5, 'Payment order history by client code, name and surname'), (11, 6, 'Payment order history by client type'),
  (11, 7, 'Payment order history by contract customer'), (11, 8, 'Payment order history by payment order'),
  (11, 9, 'Payment order history by payment type'), (11, 10, 'Payment order history by currency'),
  (11, 11, 'then by payment date'), (11, 12, 'then by client code'), (11, 13, 'then by client name'),
  (11, 14, 'then by client surname'), (11, 15, 'then by client name and surname'),
  (11, 16, 'then by client code, name and surname'), (11, 17, 'then by client type'),
  (11, 18, 'then by contract customer'), (11, 19, 'then by payment order'), (11, 20, 'then by payment type'),
  (11, 21, 'then by currency'), (11, 22, '(detail)'), (11, 23, 'Payment order history'), (11, 24, 'Operations'),
  (11, 25, 'Amount'), (11, 26, 'Total'), (11, 27, 'General total'), (11, 28, 'Amount in'),
  (11, 29, 'Amount in currency'), (11, 30, 'Payment type'), (11, 31, 'Operation date'), (11, 32, 'Difference'),
  (11, 33, 'Total turnover'), (11, 35, 'Reading the data base'), (11, 36, 'Building the report'),
  (11, 37, 'Payment order history by end of validity'), (11, 38, 'Payment order history by encashment date'),
  (11, 39, 'then by end of validity'), (11, 40, 'then by encashment date');
-- Domain 13: Duplicate badges (GReportDupBadge).
INSERT INTO Message (Domain, Code, Text) VALUES (13, 0, 'Duplicate badges'), (13, 2, 'Client code'), (13, 3, 'Name'),
  (13, 4, 'Date'), (13, 5, 'Badges'), (13, 6, 'New badge number'), (13, 7, 'Old badge number'), (13, 8, 'Surname'),
  (13, 9, 'Printed on'), (13, 10, 'From'), (13, 11, 'To');
-- Domain 14: Mile history (GReportMileHisto).
INSERT INTO Message (Domain, Code, Text) VALUES (14, 0, 'Mile history by time'), (14, 1, 'Mile history by ticket'),
  (14, 2, 'Mile history by date'), (14, 3, 'Mile history by price group'), (14, 4, 'Mile history by contract customer'),
  (14, 5, 'Mile history by client code'), (14, 6, 'Mile history by client name'),
  (14, 7, 'Mile history by client surname'), (14, 8, 'Mile history by client name and surname'),
  (14, 9, 'Mile history by client code, name and surname'), (14, 10, 'Mile history by client type'),
  (14, 11, 'Mile history by miles card number'), (14, 12, 'then by time'), (14, 13, 'then by ticket'),
  (14, 14, 'then by date'), (14, 15, 'then by price group'), (14, 16, 'then by contract customer'),
  (14, 17, 'then by client code'), (14, 18, 'then by client name'), (14, 19, 'then by client surname'),
  (14, 20, 'then by client name and surname'), (14, 21, 'then by client code, name and surname'),
  (14, 22, 'then by client type'), (14, 23, 'then by miles card number'), (14, 24, '(detail)'),
  (14, 25, 'Mile history'), (14, 26, 'Company'), (14, 27, 'Ticket'), (14, 28, 'Label'), (14, 29, 'Price'),
  (14, 30, 'Quantity'), (14, 31, 'Amount'), (14, 32, 'Total'), (14, 33, 'General total'), (14, 34, 'Price in'),
  (14, 35, 'Amount in'), (14, 36, 'Price group'), (14, 37, 'Miles'), (14, 38, 'Printed on'), (14, 39, 'Company'),
  (14, 40, 'Client code'), (14, 41, 'Name'), (14, 42, 'Surname'), (14, 43, 'Client type'), (14, 44, 'Miles card'),
  (14, 45, 'Ticket'), (14, 46, 'Price group'), (14, 47, 'Contract customer'), (14, 48, 'From'), (14, 49, 'To'),
  (14, 50, 'Calendar'), (14, 52, 'Blocked'), (14, 53, 'Not affected'), (14, 54, 'Operation type');
