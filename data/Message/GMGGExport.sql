-- Texts of the export part (012): GMGGExport.mdb is made from GBasic's GMMessage.sql and these lines on first use.
INSERT INTO Message (Domain, Code, Text) VALUES
 (0, 1, 'Fixed text'), (0, 2, 'Fixed number'), (0, 3, 'Fixed date'), (0, 4, 'Separator'),
 (0, 100, 'Contract customer code'), (0, 101, 'Contract customer name'), (0, 102, 'Calendar period code'),
 (0, 103, 'Calendar period start'), (0, 104, 'Calendar period end'), (0, 105, 'D3V total discount'),
 (0, 106, 'D3V total company discount'), (0, 107, 'D3V total 3V discount'), (0, 108, 'D3V company discount individual'),
 (0, 109, 'D3V company discount group'), (0, 110, 'D3V 3V discount individual'), (0, 111, 'D3V 3V discount group'),
 (27, 1, 'Export file'), (27, 2, 'Trace file'), (27, 3, 'Summary file'),
 (29, 1, '&OK'), (29, 2, '&Print'), (29, 3, 'The file is too long to be shown here: it is opened in the editor.'),
 (29, 4, '&Save as'), (29, 5, 'Text files'),
 (32, 3, 'column'), (32, 4, 'Line'),
 (33, 1, 'D3V sheet export started'), (33, 5, 'D3V sheet export ended'),
 (44, 0, 'Numbering counter not found'), (44, 1, 'Numbering counter past its end value'),
 (44, 2, 'Numbering counter overflow'), (44, 3, 'Company not found'), (44, 4, 'Line not found'),
 (54, 1, '&Field not valid'),
 (56, 1, 'Export done'),
 (58, 1, 'No sender: the company has no mail address'), (58, 2, 'Export summary'),
 (58, 3, 'No mail server set for the company'), (58, 4, 'No receiver for the mail'), (58, 5, 'Export result');
