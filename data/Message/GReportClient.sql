-- Message data base of 013_GReportClient: the report labels, by domain and number.
CREATE TABLE Message (Domain, Num, Text);
